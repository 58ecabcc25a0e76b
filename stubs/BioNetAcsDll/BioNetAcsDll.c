/*
 * Stand-in for the Testech Bio-i scanner library BioNetAcsDll.dll, reached from
 * BLDevice.USBScanner.Testech through VB `Declare ... Lib "BioNetAcsDll.dll"`. Built as the native
 * library libBioNetAcsDll.so (see BioNetAcsDll.targets); only the functions the program calls.
 *
 * The sensor: a finger is put on it by writing a file. The environment variable
 * BIONETACSDLL_FINGER names it, or else it is $XDG_CONFIG_HOME/BioNetAcsDll/finger
 * ($HOME/.config/BioNetAcsDll/finger). Its content stands for the finger. Once the file has not
 * changed for one poll, GetNetAccessImage takes it away (the finger is lifted) and returns a good
 * image made from the content: the same content always gives the same image.
 *
 * Images are 352 x 288 bytes: "BNAI", then grey values drawn from the content. Features are
 * 9456 bytes: "BNAF", an 8-byte hash of the image's pixels, then zeros. Two features match when
 * they carry the same hash. ExtractFt given a feature instead of an image returns that feature.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define IMAGE_SIZE (352 * 288)
#define FEATURE_SIZE 9456
#define POLL_MILLISECONDS 100
#define MATCH_SCORE 100
#define MAX_FINGER_BYTES 65536

static const unsigned char image_magic[4] = {'B', 'N', 'A', 'I'};
static const unsigned char feature_magic[4] = {'B', 'N', 'A', 'F'};

static int device_open = 0;
static short security_level = 0;
static struct timespec seen_write = {0, 0};

static uint64_t fnv1a(const unsigned char *data, size_t length)
{
    uint64_t hash = 14695981039346656037ULL;
    for (size_t i = 0; i < length; i++)
        hash = (hash ^ data[i]) * 1099511628211ULL;
    return hash | 1;
}

static uint64_t next_value(uint64_t state)
{
    state ^= state << 13;
    state ^= state >> 7;
    state ^= state << 17;
    return state;
}

static void finger_path(char *path, size_t size)
{
    const char *named = getenv("BIONETACSDLL_FINGER");
    const char *config = getenv("XDG_CONFIG_HOME");
    const char *home = getenv("HOME");
    if (named && *named)
        snprintf(path, size, "%s", named);
    else if (config && *config)
        snprintf(path, size, "%s/BioNetAcsDll/finger", config);
    else
        snprintf(path, size, "%s/.config/BioNetAcsDll/finger", home ? home : ".");
}

/* Reads and removes the finger file once it has stood unchanged for one poll. Returns the number
 * of bytes read, or -1 when no finger is on the sensor. */
static long take_finger(unsigned char *content, size_t size)
{
    char path[4096];
    struct stat info;
    finger_path(path, sizeof path);
    if (stat(path, &info) != 0)
        return -1;
    if (info.st_mtim.tv_sec != seen_write.tv_sec || info.st_mtim.tv_nsec != seen_write.tv_nsec) {
        seen_write = info.st_mtim;
        return -1;
    }
    FILE *file = fopen(path, "rb");
    if (!file)
        return -1;
    size_t length = fread(content, 1, size, file);
    fclose(file);
    unlink(path);
    seen_write.tv_sec = 0;
    seen_write.tv_nsec = 0;
    return (long)length;
}

static int is_feature(const unsigned char *data)
{
    return memcmp(data, feature_magic, sizeof feature_magic) == 0;
}

/* ---- device ---- */

short GetDeviceStatus(void) { return 1; }

short IsOperatingUsbMode(void) { return 1; }

short OpenNetAccessDevice(void)
{
    device_open = 1;
    return 1;
}

/* 1 when the device was open and is now closed, 0 when it was not open. */
short CloseNetAccessDevice(void)
{
    short was_open = (short)device_open;
    device_open = 0;
    return was_open;
}

/* Waits one sensor frame; 0 no finger, 2 a good image written to img. */
short GetNetAccessImage(unsigned char *img)
{
    static unsigned char content[MAX_FINGER_BYTES];
    struct timespec pause = {0, POLL_MILLISECONDS * 1000000L};
    nanosleep(&pause, NULL);
    long length = take_finger(content, sizeof content);
    if (length < 0)
        return 0;
    uint64_t state = fnv1a(content, (size_t)length);
    memcpy(img, image_magic, sizeof image_magic);
    for (size_t i = sizeof image_magic; i < IMAGE_SIZE; i++) {
        state = next_value(state);
        img[i] = (unsigned char)state;
    }
    return 2;
}

/* ---- algorithm ---- */

short AlgoInit(void) { return 1; }

/* Kept; equal features match at every level. */
void PutSecurityLevel9052vs9052(short *level) { security_level = *level; }

/* 1 with the feature in feat; 0 when img is neither an image of this sensor nor a feature. */
short ExtractFt(unsigned char *img, unsigned char *feat)
{
    if (is_feature(img)) {
        memmove(feat, img, FEATURE_SIZE);
        return 1;
    }
    if (memcmp(img, image_magic, sizeof image_magic) != 0)
        return 0;
    uint64_t hash = fnv1a(img, IMAGE_SIZE);
    memset(feat, 0, FEATURE_SIZE);
    memcpy(feat, feature_magic, sizeof feature_magic);
    memcpy(feat + sizeof feature_magic, &hash, sizeof hash);
    return 1;
}

/* MATCH_SCORE when both features come from the same finger, else 0. */
short CompareFt9052vs9052(unsigned char *one, unsigned char *two)
{
    if (!is_feature(one) || !is_feature(two))
        return 0;
    return memcmp(one + sizeof feature_magic, two + sizeof feature_magic, sizeof(uint64_t)) == 0 ? MATCH_SCORE : 0;
}

/* Three images of one finger make its template: 1, with the three features and the template
 * written; 0 when an image gives no feature or the images are not of the same finger. */
short Enroll_SingleTemplate(unsigned char *img1, unsigned char *img2, unsigned char *img3,
                            unsigned char *fea1, unsigned char *fea2, unsigned char *fea3,
                            unsigned char *result)
{
    if (!ExtractFt(img1, fea1) || !ExtractFt(img2, fea2) || !ExtractFt(img3, fea3))
        return 0;
    if (!CompareFt9052vs9052(fea1, fea2) || !CompareFt9052vs9052(fea1, fea3))
        return 0;
    memcpy(result, fea1, FEATURE_SIZE);
    return 1;
}
