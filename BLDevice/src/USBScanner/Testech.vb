' Drives a fingerprint sensor through the native BioNetAcsDll library and exposes it as one shared
' IUSBScanner instance. Enrollment captures three images by polling the sensor and rejects any
' capture whose features already match a stored template. It then merges the three captures into
' one template, checks that template again and saves it through TestechDAL. Identification polls
' the sensor until StopIdentification clears a flag, extracts features from each good image and
' raises the EmployeeID of the first matching template. TemplateTable is the in-memory set of
' stored templates that both paths compare against. The polling loops call Application.DoEvents so
' cancel and stop requests from the UI can run while they spin.
Imports DALDevice
Imports Excep = System.Exception


Namespace USBScanner
<Serializable()> _
Public Class Testech
    Implements IUSBScanner
#Region "Dim"

    ''' <summary>
    ''' Data access for the template table, used here to create the table, load all templates, save
    ''' a new template, and delete or list one employee's templates.
    ''' </summary>
    Private objTestech As New DALDevice.Testech.TestechDAL
#End Region

#Region "Parameter Static"

    Private Const SRCCOPY As Integer = 13369376
    Private Const DIB_RGB_COLORS As Short = 0

#End Region

#Region "Const"

    ''' <summary>
    ''' The image is 352 by 288 one-byte pixels, 101376 bytes, which is why every image buffer here
    ''' is dimensioned to 101376. That makes the last index 101376 and leaves room for the image
    ''' starting at index 1.
    ''' </summary>
    Private Const const_gl_w = 352
    Private Const const_gl_h = 288

#End Region

#Region "DLL"

    ''' <summary>
    ''' Every buffer parameter below takes one Byte by reference, so callers pass array(1). The
    ''' library then reads or writes from that element onward, and index 0 of each buffer is left
    ''' untouched.
    ''' </summary>
    Private Declare Function GetSDKVersion Lib "BioNetAcsDll.dll" (ByRef lbyte_ver As Byte) As Short
    Private Declare Function GetImgWidth Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetImgHeight Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetImgSize Lib "BioNetAcsDll.dll" () As Integer
    Private Declare Function GetLargeImgWidth Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetLargeImgHeight Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetLargeImgSize Lib "BioNetAcsDll.dll" () As Integer
    Private Declare Function GetUSBKey Lib "BioNetAcsDll.dll" () As Integer
    Private Declare Function IsOperatingUsbMode Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetUSN Lib "BioNetAcsDll.dll" (ByRef lbyte_usn As Byte) As Short
    Private Declare Function CloseNetAccessDevice Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function OpenNetAccessDeviceByUSN Lib "BioNetAcsDll.dll" (ByRef USN As Byte) As Short
    Private Declare Function OpenNetAccessDevice Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetNetAccessImage Lib "BioNetAcsDll.dll" (ByRef lbyte_img As Byte) As Short
    Private Declare Function GetNetAccessImageByManual Lib "BioNetAcsDll.dll" (ByRef lbyte_img As Byte) As Short
    Private Declare Function GetNetAccessLargeImage Lib "BioNetAcsDll.dll" (ByRef lbyte_img As Byte) As Short
    Private Declare Function GetNetAccessLargeImageByManual Lib "BioNetAcsDll.dll" (ByRef lbyte_img As Byte) As Short
    Private Declare Function GetDeviceStatus Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function GetFeatSize Lib "BioNetAcsDll.dll" () As Short

    Private Declare Function AlgoInit Lib "BioNetAcsDll.dll" () As Short
    Private Declare Function ExtractFt Lib "BioNetAcsDll.dll" (ByRef pImg As Byte, ByRef pFp As Byte) As Short
    Private Declare Function ExtractFt_Compatible Lib "BioNetAcsDll.dll" (ByRef pImg As Byte, ByRef pFp As Byte) As Short
    Private Declare Function CompareFt404vs404 Lib "BioNetAcsDll.dll" (ByRef pOne404 As Byte, ByRef pTwo404 As Byte) As Short
    Private Declare Function CompareFt404vs404_Compatible Lib "BioNetAcsDll.dll" (ByRef pOne404 As Byte, ByRef pTwo404 As Byte) As Short
    Private Declare Function CompareFt404vs9052 Lib "BioNetAcsDll.dll" (ByRef pOne404 As Byte, ByRef pTwo9052 As Byte) As Short
    Private Declare Function CompareFt404vs9052_Compatible Lib "BioNetAcsDll.dll" (ByRef pOne404 As Byte, ByRef pTwo9052 As Byte) As Short
    Private Declare Function CompareFt9052vs9052 Lib "BioNetAcsDll.dll" (ByRef pOne9052 As Byte, ByRef pTwo9052 As Byte) As Short
    Private Declare Sub PutSecurityLevel404vs404 Lib "BioNetAcsDll.dll" (ByRef nLevel As Short)
    Private Declare Sub PutSecurityLevel404vs9052 Lib "BioNetAcsDll.dll" (ByRef nLevel As Short)
    Private Declare Sub PutSecurityLevel9052vs9052 Lib "BioNetAcsDll.dll" (ByRef nLevel As Short)
    Private Declare Sub GetSecurityLevel404vs404 Lib "BioNetAcsDll.dll" ()
    Private Declare Sub GetSecurityLevel404vs9052 Lib "BioNetAcsDll.dll" ()
    Private Declare Sub GetSecurityLevel9052vs9052 Lib "BioNetAcsDll.dll" ()
    Private Declare Function Enroll_SingleTemplate Lib "BioNetAcsDll.dll" (ByRef Img1 As Byte, ByRef Img2 As Byte, ByRef Img3 As Byte, ByRef Fea1 As Byte, ByRef Fea2 As Byte, ByRef Fea3 As Byte, ByRef ResultTemplate As Byte) As Short
    Private Declare Function Enroll_MultiTemplate Lib "BioNetAcsDll.dll" (ByRef Fea1 As Byte, ByRef Fea2 As Byte, ByRef Fea3 As Byte, ByRef Img4 As Byte, ByRef Img5 As Byte, ByRef Img6 As Byte, ByRef ResultTemplate1 As Byte, ByRef ResultTemplate2 As Byte) As Short

    Private Declare Function Enroll_SingleTemplate_Compatible Lib "BioNetAcsDll.dll" (ByRef Img1 As Byte, ByRef Img2 As Byte, ByRef Img3 As Byte, ByRef Fea1 As Byte, ByRef Fea2 As Byte, ByRef Fea3 As Byte, ByRef ResultTemplate As Byte) As Short
    Private Declare Function Enroll_MultiTemplate_Compatible Lib "BioNetAcsDll.dll" (ByRef Fea1 As Byte, ByRef Fea2 As Byte, ByRef Fea3 As Byte, ByRef Img4 As Byte, ByRef Img5 As Byte, ByRef ResultTemplate As Byte, ByRef ResultTemplate2 As Byte) As Short

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Private Declare Function StretchDIBits Lib "gdi32" (ByVal hdc As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal SrcX As Integer, ByVal SrcY As Integer, ByVal wSrcWidth As Integer, ByVal wSrcHeight As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AsAny)> ByRef lpBits As Object, ByRef lpBitsInfo As BITMAPINFO, ByVal wUsage As Integer, ByVal dwRop As Integer) As Integer

#End Region
#Region "Struct"
    ''' <summary>
    ''' FilePut writes this structure right after the file header. VBFixedArray(255) gives bmiColors
    ''' 256 entries, so the palette has a fixed length. The array must be allocated first, by
    ''' Initialize or Gf_make_bit_map_infor.
    ''' </summary>
    Private Structure BITMAPINFO
        Dim bm_infor_header As BITMAP_INFOR_HEADER

        <VBFixedArray(255)> Dim bmiColors() As RGB_QUAD
        Public Sub Initialize()
            ReDim bmiColors(255)

        End Sub
    End Structure

    Private Structure BITMAP_FILE_HEADER
        Dim bfType As Short
        Dim bfSize As Integer
        Dim bfReserved1 As Short
        Dim bfReserved2 As Short
        Dim bfOffBits As Integer
    End Structure

    Private Structure BITMAP_INFOR_HEADER

        Dim biSize As Integer
        Dim biWidth As Integer
        Dim biHeight As Integer
        Dim biPlanes As Short
        Dim biBitCount As Short
        Dim biCompression As Integer
        Dim biSizeImage As Integer
        Dim biXPelsPerMeter As Integer
        Dim biYPelsPerMeter As Integer
        Dim biClrUsed As Integer
        Dim biClrImportant As Integer

    End Structure
    ''' <summary>
    ''' One palette entry. Gf_make_bit_map_infor fills blue, green and red with the same value to
    ''' form a gray level.
    ''' </summary>
    Private Structure RGB_QUAD
        Dim rgb_Blue As Byte
        Dim rgb_Green As Byte
        Dim rgb_Red As Byte
        Dim rgb_Reserved As Byte
    End Structure
#End Region

#Region "Member"

    Private g_person() As Person
    Private bitmap_file_infor As BITMAP_FILE_HEADER
    Private bitmap_show_infor As BITMAPINFO
    ''' <summary>
    ''' The sensor writes into this buffer from index 1. wf_Capture reallocates it before each
    ''' capture, and the Bool overload of wf_Capture replaces it with the returned copy.
    ''' </summary>
    Private capture_img() As Byte
    Private gl_return
    ''' <summary>
    ''' Keeps FPIdentifying looping. StartIdentification sets it and StopIdentification clears it.
    ''' </summary>
    Private _StartIdentification As Boolean = False
    Private g_img_1() As Byte
    Private g_img_2() As Byte
    Private g_img_3() As Byte
    ''' <summary>
    ''' These buffers are reallocated by StartEnroll before each enrollment and passed to
    ''' Enroll_SingleTemplate together with the three images.
    ''' </summary>
    Private g_feat_1() As Byte
    Private g_feat_2() As Byte
    Private g_feat_3() As Byte
    Private g_feat_result() As Byte
    ''' <summary>
    ''' Shared by Check_Finish_Finger and Check_Identified_Finger. Each reallocates it before
    ''' extracting, so a value left by one call is never reused by the next.
    ''' </summary>
    Private identify_fet() As Byte
    Private identify_img() As Byte
    Private Tempfea() As Byte
    Private _Message As String
#End Region
    ''' <summary>
    ''' Starts empty. With zero rows, the duplicate checks return False and identification returns
    ''' 0. Rows are read by the columns Template, as a Byte(), and EmployeeID.
    ''' </summary>
    Private TemplateTable As New DataTable
#Region "Const"

    ''' <summary>
    ''' Every feature buffer is dimensioned to this value, giving 9457 bytes, with the features
    ''' starting at index 1.
    ''' </summary>
    Private Const const_feat_len = 9456
    Private Const CreateSqlTable = "  "

    Private Const TableName As String = "tb_IO_FingerTemplateTestech"

    Private Const CreateSqlScript As String = " CREATE TABLE [dbo].[tb_IO_FingerTemplateTestech] ( " & _
    " [TemplateID] [int] IDENTITY (1, 1) NOT NULL , " & _
    " [EmployeeID] [int] NULL , " & _
    " [FingerID] [int] NULL , " & _
    " [Template] [image] NULL , " & _
    " [UserType] [int] NULL   " & _
    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "

    Private Const SELECT_SQL As String = " SELECT * FROM tb_IO_FingerTemplateTestech"


#End Region

    ''' <summary>
    ''' The private constructor makes Instance the only way to obtain an object, so all callers
    ''' share one device state, one set of flags and one TemplateTable.
    ''' </summary>
    Private Shared _instance As IUSBScanner = New Testech
    Public Shared ReadOnly Property Instance() As IUSBScanner
        Get
            Return _instance
        End Get
    End Property
    Private Sub New()

    End Sub

    '--- make bit map file info and show info 
    Private Function gf_make_bitbmap_file_infor()
        ' gf_make_bitbmap_file_infor setup parameter about bit map file (like EX: abc.bmp)
        ' file type
        bitmap_file_infor.bfType = 19778
        ' file size
        bitmap_file_infor.bfSize = 102454
        ' reserved 1
        bitmap_file_infor.bfReserved1 = 0
        ' reserved 2
        bitmap_file_infor.bfReserved2 = 0
        ' pointer to bit map bits
        bitmap_file_infor.bfOffBits = 1078
        ' Stores the header in bitmap_file_infor, which wf_raw2bmp writes, and also returns it
        ' through the function name.
        gf_make_bitbmap_file_infor = bitmap_file_infor
    End Function
    ''' <summary>
    ''' Fills the shared bitmap_show_infor. wf_Capture and FPIdentifying call it with "file", which
    ''' gives the 352-wide by 288-high layout.
    ''' </summary>
    Private Function Gf_make_bit_map_infor(ByRef arg_flag As String) ' make bit map image infor
        ' setup paramet use for draw picture 
        Dim ls16_ctr As Short

        ' initial parameter about bit map ( like EX: abc.bmp)
        bitmap_show_infor.bm_infor_header.biSize = 40

        ' "show" swaps the dimensions, giving 288 wide by 352 high. Any other flag value gives the
        ' file layout.
        If arg_flag = "show" Then
            ' size of picture for using MovePic function 
            bitmap_show_infor.bm_infor_header.biWidth = const_gl_h
            bitmap_show_infor.bm_infor_header.biHeight = const_gl_w

        Else
            ' size of picture for scan to file (like EX: xyz.bmp)
            bitmap_show_infor.bm_infor_header.biWidth = const_gl_w
            bitmap_show_infor.bm_infor_header.biHeight = const_gl_h

        End If
        bitmap_show_infor.bm_infor_header.biBitCount = 8
        bitmap_show_infor.bm_infor_header.biPlanes = 1
        bitmap_show_infor.bm_infor_header.biCompression = 0
        ' 352 × 288 at 8 bits per pixel is 101376 bytes. Because 352 is a multiple of 4, the rows
        ' need no padding.
        bitmap_show_infor.bm_infor_header.biSizeImage = 101376
        bitmap_show_infor.bm_infor_header.biXPelsPerMeter = 0
        bitmap_show_infor.bm_infor_header.biYPelsPerMeter = 0
        bitmap_show_infor.bm_infor_header.biClrUsed = 0
        bitmap_show_infor.bm_infor_header.biClrImportant = 0
        ReDim bitmap_show_infor.bmiColors(255)
        ' Entry i gets red = green = blue = i, so pixel value 0 is black and 255 is white.
        For ls16_ctr = 0 To 255
            bitmap_show_infor.bmiColors(ls16_ctr).rgb_Blue = ls16_ctr
            bitmap_show_infor.bmiColors(ls16_ctr).rgb_Green = ls16_ctr
            bitmap_show_infor.bmiColors(ls16_ctr).rgb_Red = ls16_ctr
            bitmap_show_infor.bmiColors(ls16_ctr).rgb_Reserved = 0
        Next ls16_ctr

        Gf_make_bit_map_infor = bitmap_show_infor
    End Function

    ''' <summary>
    ''' Writes the file header, the info header with its palette, and the pixel bytes, in that
    ''' order. Both headers must be prepared beforehand by gf_make_bitbmap_file_infor and
    ''' Gf_make_bit_map_infor, because this method only writes what they left.
    ''' </summary>
    Private Function wf_raw2bmp(ByRef arg_filename As String, ByRef lbyte_rot_raw() As Byte) As Boolean
        wf_raw2bmp = False
        Dim lbyte_raw() As Byte
        Dim lint_file_handle As Short
        Dim li_tv_w, li_tv_h As Double
        Dim lint_fillcolor As Integer = 0
        Dim li_tv_w1 As Short = li_tv_h Mod 4
        Dim li_tv_w3 As Short = (4 - li_tv_w1)
        Dim lint_idx1, lint_idx2, lint_idx3 As Integer

        Select Case li_tv_w1
            Case 0
                li_tv_w3 = 0
                ' The source image is copied unchanged. lbyte_rot_raw must not exceed 101377
                ' bytes, or Array.Copy throws.
                ReDim lbyte_raw(101376)
                Array.Copy(lbyte_rot_raw, lbyte_raw, lbyte_rot_raw.Length)
            Case Else
                ReDim lbyte_raw((li_tv_w * (const_gl_w + li_tv_w3)))
                For lint_idx1 = 1 To li_tv_w
                    For lint_idx2 = 1 To li_tv_h
                        lint_fillcolor = lint_fillcolor + 1
                        lbyte_raw(lint_fillcolor) = lbyte_rot_raw(((lint_idx1 - 1) * (const_gl_w) + lint_idx2))
                    Next
                    For lint_idx3 = 1 To li_tv_w3
                        lint_fillcolor = lint_fillcolor + 1
                        lbyte_raw(lint_fillcolor) = 0
                    Next
                Next
        End Select

        ' FreeFile returns an unused VB file number for the Binary open. FilePut then writes each
        ' structure field by field, in declaration order.
        lint_file_handle = FreeFile()

        FileOpen(lint_file_handle, arg_filename, OpenMode.Binary)
        FilePut(lint_file_handle, bitmap_file_infor)
        FilePut(lint_file_handle, bitmap_show_infor)
        FilePut(lint_file_handle, lbyte_raw)
        FileClose(lint_file_handle)
    End Function

#Region "Function"
    ''' <summary>
    ''' A nonzero GetDeviceStatus counts as connected. Both IsOperatingUsbMode answers return
    ''' "Success", and InitializeScanner passes this string back to its own caller.
    ''' </summary>
    Private Function ConnectionUSB() As String
        Dim lint_ret As Integer
        lint_ret = GetDeviceStatus()
        If lint_ret Then

            RaiseEvent DisplayMessage("Sensor CONNECTED !!! ")

            lint_ret = IsOperatingUsbMode()
            If lint_ret = 1 Then
                Return "Success"
            Else

                Return "Success"
            End If
        Else
            Dim _Msg As String = "Disconnect  !!!"
            RaiseEvent DisplayMessage(_Msg)


            Return "Disconnect  !!!"
        End If

    End Function
    Private Function USBCloseNetAccessDevice() As Short
        Return CloseNetAccessDevice()
    End Function
    ''' <summary>
    ''' Shared flag that ends the capture loop in wf_Capture. It is set by a good image or by
    ''' CancelEnroll, and cleared by the Bool overload of wf_Capture before each capture.
    ''' </summary>
    Private Shared _isCancel As Boolean = False
    ''' <summary>
    ''' The capture loop sees the flag only between rounds of polls, so a cancel takes effect after
    ''' the current round ends. The image returned then is whatever capture_img last held.
    ''' </summary>
    Public Function CancelEnroll() As Boolean Implements IUSBScanner.CancelEnroll
        USBCloseNetAccessDevice()
        _isCancel = True
        Return True
    End Function

    ''' <summary>
    ''' Returns a copy of the captured image, or Nothing if opening or closing the device fails. The
    ''' caller must clear _isCancel first, otherwise the While loop never runs.
    ''' </summary>
    Private Function wf_Capture(Optional ByVal strPressTime As String = "") As Byte()
        ReDim capture_img(101376)
        Dim li_m As Integer
        Dim byte_img(101376) As Byte
        Try

            ConnectionUSB()

            gl_return = USBCloseNetAccessDevice()

            ' The device is opened only when the close call returns 0. A nonzero close result
            ' leaves the device as it was.
            If gl_return = 0 Then
                gl_return = OpenNetAccessDevice()
                If gl_return = 0 Then
                    RaiseEvent DisplayMessage("Open Device Error ")
                    Throw New Excep("")
                End If
            End If
            li_m = 0
            While Not _isCancel

                ' Each round is 51 reads (li_m from 0 to 50). A result of 2, 3 or 4 ends the round
                ' and, through _isCancel, the outer loop as well.
                For li_m = 0 To 50
                    gl_return = GetNetAccessImage(capture_img(1))
                    Select Case gl_return
                        Case 0 ' No finger 
                            RaiseEvent DisplayMessage(strPressTime & " Put your finger on the Sensor. ")

                        Case 1 ' catching a fingerprint 
                            RaiseEvent DisplayMessage(strPressTime & " Capturing the fingerprint.")
                        Case 2, 3, 4 ' Good image
                            RaiseEvent DisplayMessage("Good image! Fingerprint is captured !")
                            _isCancel = True
                            Exit For
                    End Select
                    Application.DoEvents()
                Next li_m
            End While
            Gf_make_bit_map_infor("file")
            gl_return = USBCloseNetAccessDevice()
            ' The image is copied before the close result is checked. A failed close still
            ' discards it, because the Catch sets byte_img to Nothing.
            Array.Copy(capture_img, byte_img, capture_img.Length)
            If gl_return = 0 Then
                RaiseEvent DisplayMessage("Close Device Error ")
                Throw New Excep("")
            End If
        Catch ex As Excep
            byte_img = Nothing
        End Try
        Return byte_img
    End Function
    ''' <summary>
    ''' Bool comes back False, with Nothing returned, when the capture fails or Check_Finish_Finger
    ''' reports a match or an error. StartEnroll relies on this to stop the enrollment.
    ''' </summary>
    Private Function wf_Capture(ByRef Bool As Boolean, Optional ByVal strPressTime As String = "") As Byte()
        Bool = True
        Dim byte_img(101376) As Byte
        ReDim capture_img(101376)
        Try
            ' Resets the flag left by the previous capture's good image, so that each call polls
            ' afresh.
            _isCancel = False
            capture_img = wf_Capture(strPressTime)
            If capture_img Is Nothing Then
                Throw New Excep("")
            End If
            If Check_Finish_Finger(capture_img) Then
                Throw New Excep("")
            End If
            Array.Copy(capture_img, byte_img, capture_img.Length)

        Catch ex As Excep
            Bool = False
            byte_img = Nothing
        End Try
        Return byte_img
    End Function

    ''' <summary>
    ''' Runs on the caller's thread until _StartIdentification is False. Exceptions from opening or
    ''' closing the device propagate to StartIdentification, which reports them through
    ''' DisplayMessage.
    ''' </summary>
    Private Sub FPIdentifying()
        Dim byte_cap(101376) As Byte
        Dim lint_ret As Long
        Dim rawReady(101376) As Byte
        Dim finger_comp As Integer
        ConnectionUSB()

        gl_return = USBCloseNetAccessDevice()

        If gl_return = 0 Then
            gl_return = OpenNetAccessDevice()
            If gl_return = 0 Then
                RaiseEvent DisplayMessage("Open Device Error ")
                Throw New Excep("")

            End If
        End If
        finger_comp = 0
        While _StartIdentification
            gl_return = GetNetAccessImage(byte_cap(1))
            ' After a good image, finger_comp is 20, so the next 20 reads are discarded. Each one
            ' decrements the counter and skips straight to the next read. A finger left on the
            ' sensor is therefore identified again only after 20 further reads.
            If finger_comp > 0 Then
                finger_comp = finger_comp - 1
                Continue While
            End If

            Select Case gl_return
                Case 0 ' No finger 
                    RaiseEvent DisplayMessage("Put your finger on the Sensor. ")
                    Application.DoEvents()
                Case 1 ' catching a fingerprint 
                    RaiseEvent DisplayMessage("Capturing the fingerprint.")
                    Application.DoEvents()

                Case 2, 3, 4 ' Good image 
                    finger_comp = 20
                    RaiseEvent DisplayMessage("Good image! Fingerprint is captured !")
                    Gf_make_bit_map_infor("file")
                    Array.Copy(byte_cap, rawReady, byte_cap.Length)
                    If rawReady Is Nothing Then
                        Throw New Excep("")
                    End If
                    ' The result is the matching EmployeeID, or 0. It is raised through
                    ' IdentificationResult either way.
                    lint_ret = Check_Identified_Finger(rawReady)
                    RaiseEvent IdentificationResult(CInt(lint_ret))
                    Application.DoEvents()
                    Continue While

                Case Else
                    Application.DoEvents()

            End Select

        End While
        gl_return = USBCloseNetAccessDevice()
        If gl_return = 0 Then
            RaiseEvent DisplayMessage("Close Device Error ")
            Throw New Excep("")
        End If
    End Sub
    ''' <summary>
    ''' AlgoInit below 1 is treated as failure. Only the 9052-vs-9052 level is set, because every
    ''' comparison in this class calls CompareFt9052vs9052.
    ''' </summary>
    Private Function Init() As Boolean
        On Error Resume Next
        If AlgoInit() < 1 Then
            Return False
        End If
        Dim li_Security_Level As Short
        li_Security_Level = 4 '9052
        PutSecurityLevel9052vs9052(li_Security_Level)
        Return True
    End Function

    ''' <summary>
    ''' True means reject. It results from a match with any stored template, or from any failure:
    ''' extraction returning -1 or 0, or a Template value that does not cast to Byte(). False
    ''' results only when extraction succeeds and no row matches, including when the table is empty.
    ''' </summary>
    Private Function Check_Finish_Finger(ByVal identify_img() As Byte) As Boolean
        Dim li_result As Integer
        Dim IsExisted As Boolean = False
        Try
            ReDim identify_fet(const_feat_len)
            ' Reads the image from index 1 and writes the features into identify_fet from index 1.
            li_result = ExtractFt(identify_img(1), identify_fet(1))


            If li_result = -1 Then

                RaiseEvent DisplayMessage("CYTE DEVICE is NOT Connected!")
                Throw New Excep("")
            ElseIf li_result = 0 Then

                RaiseEvent DisplayMessage("Extracting Feature Template Failed!")
                Throw New Excep("")
            End If
            With Me.TemplateTable
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        ReDim Tempfea(9456)

                        Tempfea = CType(.Rows(i)("Template"), Byte())
                        ' A score above 0 counts as a match, and the first match ends the scan.
                        li_result = CompareFt9052vs9052(identify_fet(1), Tempfea(1))
                        If li_result > 0 Then
                            IsExisted = True
                            RaiseEvent DisplayMessage("This finger is already enrolled.!")
                            Exit For
                        End If

                    Next i

                End If
            End With


            Return IsExisted

        Catch ex As Excep
            IsExisted = True
            Return IsExisted
        End Try
    End Function
    ''' <summary>
    ''' Applies the same rule as Check_Finish_Finger to an already-built template. Any match or
    ''' exception returns True, which makes StartEnroll refuse to save.
    ''' </summary>
    Private Function Check_Finish_Template(ByVal feat() As Byte) As Boolean
        Try
            For Each row As DataRow In Me.TemplateTable.Rows
                Tempfea = CType(row("Template"), Byte())
                If CompareFt9052vs9052(feat(1), Tempfea(1)) > 0 Then
                    RaiseEvent DisplayMessage("This finger is already enrolled.!")
                    Return True
                End If
            Next
            Return False
        Catch ex As Excep
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Returns the EmployeeID of the first row whose template scores above 0. It returns 0 when
    ''' nothing matches, when the table is empty, or when extraction fails.
    ''' </summary>
    Private Function Check_Identified_Finger(ByVal identify_img() As Byte) As Long
        Dim li_result As Integer
        Dim result As Long = 0
        Try
            ReDim identify_fet(const_feat_len)
            li_result = ExtractFt(identify_img(1), identify_fet(1))


            If li_result = -1 Then

                RaiseEvent DisplayMessage("CYTE DEVICE is NOT Connected!")
                Throw New Excep("")
            ElseIf li_result = 0 Then

                RaiseEvent DisplayMessage("Extracting Feature Template Failed!")
                Throw New Excep("")
            End If
            With Me.TemplateTable
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        ReDim Tempfea(9456)

                        Tempfea = CType(.Rows(i)("Template"), Byte())
                        li_result = CompareFt9052vs9052(identify_fet(1), Tempfea(1))
                        If li_result > 0 Then
                            ' EmployeeID is converted to Long. A NULL value throws, the Catch then
                            ' runs, and the function returns 0.
                            result = .Rows(i)("EmployeeID")
                            Exit For
                        End If

                    Next i

                End If
            End With

            Return result

        Catch ex As Excep
            result = 0
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Raised by StartEnroll after each capture, with the step number 1, 2 or 3 and whether that
    ''' capture succeeded.
    ''' </summary>
    Public Event PressEnrollFinger As IUSBScanner.PressEnrollFingerEventHandler Implements IUSBScanner.PressEnrollFinger

    Public Event DisplayMessage As IUSBScanner.DisplayMessageEventHandler Implements IUSBScanner.DisplayMessage

    Public Event IdentificationResult As IUSBScanner.IdentificationResultEventHandler Implements IUSBScanner.IdentificationResult

    Public Event EnrollResult As IUSBScanner.EnrollResultEventHandler Implements IUSBScanner.EnrollResult

    Public Event ErrorMessage As IUSBScanner.ErrorMessageEventHandler Implements IUSBScanner.ErrorMessage

    ''' <summary>
    ''' Returns "Success" whatever CloseNetAccessDevice reports. Only an exception changes the
    ''' result.
    ''' </summary>
    Public Function FinalizeScanner() As String Implements IUSBScanner.FinalizeScanner
        Try
            CloseNetAccessDevice()
            Return "Success"
        Catch ex As Excep
            Return (ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The algorithm is initialized before any extraction can run. TemplateTable is replaced only
    ''' when CreateTable returns True; otherwise it keeps its earlier rows.
    ''' </summary>
    Public Function InitializeScanner(Optional ByVal FormObj As Object = Nothing) As String Implements IUSBScanner.InitializeScanner
        Dim _Return As String = ""

        Try
            If Init() Then
                _Return = ConnectionUSB()


                'Check and Create Table if not exist
                If objTestech.CreateTable() Then
                    Me.TemplateTable = objTestech.LoadTemplateTable()
                End If
            Else
                ' When Init fails, _Return is returned as it was initialized, without touching the
                ' device or the table.
                Return _Return
            End If

        Catch ex As Excep
            _Return = ex.Message
        End Try
        Return _Return
    End Function
    Public Function StartEnroll(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean Implements IUSBScanner.StartEnroll
        Dim bol As Boolean = True
        Dim li_result As Integer

        Try
            Dim bln As Boolean = True
            g_feat_1 = Nothing
            g_feat_2 = Nothing
            g_feat_3 = Nothing
            ReDim g_img_1(101376)
            ReDim g_img_2(101376)
            ReDim g_img_3(101376)
            ReDim g_feat_1(const_feat_len)
            ReDim g_feat_2(const_feat_len)
            ReDim g_feat_3(const_feat_len)
            ' This reloads the shared table with every stored template, so the duplicate check
            ' below compares against all employees' templates.
            Me.TemplateTable = objTestech.LoadTemplateTable()
            ' The three captures run in order, and a failed step throws at once, so the later
            ' steps never poll the sensor.
            g_img_1 = wf_Capture(bln, "First Time")
            RaiseEvent PressEnrollFinger(1, bln)
            If Not bln Then Throw New Excep("")

            g_img_2 = wf_Capture(bln, "Second Time")
            RaiseEvent PressEnrollFinger(2, bln)
            If Not bln Then Throw New Excep("")

            g_img_3 = wf_Capture(bln, "Third Time")
            RaiseEvent PressEnrollFinger(3, bln)
            If Not bln Then Throw New Excep("")

            ReDim g_feat_result(const_feat_len)
            gf_make_bitbmap_file_infor()

            ' Combines the three images into one template in g_feat_result, with every buffer
            ' passed from index 1.
            li_result = Enroll_SingleTemplate(g_img_1(1), g_img_2(1), g_img_3(1), g_feat_1(1), g_feat_2(1), g_feat_3(1), g_feat_result(1))
            ' Return values 1, 2 and 3 are accepted. Any other value raises EnrollResult(False)
            ' and ends the enrollment.
            Select Case CInt(li_result)

                Case 1
                Case 2
                Case 3
                Case Else
                    'error
                    RaiseEvent EnrollResult(False)
                    Throw New Excep("")

            End Select
            ' The merged template is checked against the stored templates before saving. A newly
            ' saved template appears in TemplateTable only after the next reload by StartEnroll or
            ' InitializeScanner.
            If Not Check_Finish_Template(g_feat_result) Then
                'Save 
                If objTestech.Save(EmployeeID, FingerIndex, g_feat_result) = False Then
                    Throw New Excep("")
                End If
                RaiseEvent EnrollResult(True)

            Else
                RaiseEvent EnrollResult(False)
                Throw New Excep("")
            End If
            Return bol
        Catch ex As Excep
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Blocks inside FPIdentifying until StopIdentification runs. It returns True when the loop
    ''' ends normally and False when the device could not be opened or closed.
    ''' </summary>
    Public Function StartIdentification() As Boolean Implements IUSBScanner.StartIdentification
        Dim _empID As Long = 0
        identify_img = New Byte(101376) {}

        Try
            gf_make_bitbmap_file_infor()
            _StartIdentification = True
            FPIdentifying()
            Return True
        Catch ex As Excep

            RaiseEvent DisplayMessage(ex.Message)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' The flag is read at the top of the loop in FPIdentifying. A call from the UI thread reaches
    ''' it through the DoEvents calls in that loop.
    ''' </summary>
    Public Function StopIdentification() As Boolean Implements IUSBScanner.StopIdentification
        _StartIdentification = False
        Return True
    End Function
    ''' <summary>
    ''' Delegates to TestechDAL. TemplateTable in memory is not changed until it is next reloaded.
    ''' </summary>
    Public Function DeleteEnrollFinger(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean Implements IUSBScanner.DeleteEnrollFinger
        Return objTestech.DeleteEnrollFinger(EmployeeID, FingerIndex)
    End Function
    Public Function GetEnrolledData(ByVal EmployeeID As Integer) As DataTable Implements IUSBScanner.GetEnrolledData
        Return objTestech.GetEnrolledData(EmployeeID)
    End Function

#Region "Structures"


    ''' <summary>
    ''' After Initialize, fea holds const_feat_len + 1 bytes, matching the size of the feature
    ''' buffers above.
    ''' </summary>
    Private Structure Person
        Dim id As String
        <VBFixedArray(const_feat_len)> Dim fea() As Byte
        Public Sub Initialize()
            ReDim fea(const_feat_len)
        End Sub

    End Structure
#End Region

End Class
End Namespace
