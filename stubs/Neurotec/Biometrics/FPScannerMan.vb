' Stand-in for the Neurotec VeriFinger SDK for .NET: the scanner manager (FPScannerMan, FPScanner
' and their event arguments).
'
' There is one scanner. A finger is put on it by writing a file: the environment variable
' NEUROTEC_FINGER names it, or else it is <application data>/Neurotec/finger (~/.config/Neurotec/
' finger under Mono). Its content stands for the finger: the same content gives the same image,
' and an empty file gives a blank image. While the scanner captures it looks for the file five
' times a second; once the file has not changed for a look, it is taken away (the finger is
' lifted) and FingerPlaced, ImageScanned and FingerRemoved are raised, on the owner's thread
' when the manager was given one.

Namespace Biometrics

    Public Delegate Sub FPScannerManScannerEventHandler(ByVal sender As Object, ByVal e As FPScannerManScannerEventArgs)
    Public Delegate Sub FPScannerImageScannedEventHandler(ByVal sender As Object, ByVal e As FPScannerImageScannedEventArgs)

    Public Class FPScannerManScannerEventArgs
        Inherits EventArgs

        Private ReadOnly objScanner As FPScanner

        Public Sub New(ByVal scanner As FPScanner)
            objScanner = scanner
        End Sub

        Public ReadOnly Property Scanner As FPScanner
            Get
                Return objScanner
            End Get
        End Property
    End Class

    Public Class FPScannerImageScannedEventArgs
        Inherits EventArgs

        Private ReadOnly objImage As Neurotec.Images.NGrayscaleImage

        Public Sub New(ByVal image As Neurotec.Images.NGrayscaleImage)
            objImage = image
        End Sub

        Public ReadOnly Property Image As Neurotec.Images.NGrayscaleImage
            Get
                Return objImage
            End Get
        End Property
    End Class

    Public Class FPScannerMan
        Implements IDisposable

        Private ReadOnly lstScanners As ReadOnlyCollection(Of FPScanner)

        ''' <summary>The stand-in's one scanner is there from the start, so this is never raised.</summary>
        Public Event ScannerAdded As FPScannerManScannerEventHandler

        ''' <summary>Scanner events are raised on the owner's thread; with no owner, on a pool thread.</summary>
        Public Sub New(ByVal owner As ISynchronizeInvoke)
            lstScanners = New ReadOnlyCollection(Of FPScanner)(New FPScanner() {New FPScanner("Stand-in scanner", owner)})
        End Sub

        Public ReadOnly Property Scanners As ReadOnlyCollection(Of FPScanner)
            Get
                Return lstScanners
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each objScanner As FPScanner In lstScanners
                objScanner.StopCapturing()
            Next
        End Sub

    End Class

    Public Class FPScanner

        Private Const LOOK_MILLISECONDS As Integer = 200
        Private Const IMAGE_WIDTH As Integer = 256
        Private Const IMAGE_HEIGHT As Integer = 360

        Private ReadOnly strID As String
        Private ReadOnly objOwner As ISynchronizeInvoke
        Private ReadOnly objLock As New Object
        Private objTimer As Timer
        Private dtmSeenWrite As DateTime = DateTime.MinValue

        Public Event FingerPlaced As EventHandler
        Public Event FingerRemoved As EventHandler
        Public Event ImageScanned As FPScannerImageScannedEventHandler

        Friend Sub New(ByVal id As String, ByVal owner As ISynchronizeInvoke)
            strID = id
            objOwner = owner
        End Sub

        Public ReadOnly Property ID As String
            Get
                Return strID
            End Get
        End Property

        Public Sub StartCapturing()
            SyncLock objLock
                If objTimer Is Nothing Then objTimer = New Timer(AddressOf Look, Nothing, LOOK_MILLISECONDS, LOOK_MILLISECONDS)
            End SyncLock
        End Sub

        Public Sub StopCapturing()
            SyncLock objLock
                If objTimer IsNot Nothing Then objTimer.Dispose()
                objTimer = Nothing
            End SyncLock
        End Sub

        Private Shared Function FingerPath() As String
            Dim strPath As String = Environment.GetEnvironmentVariable("NEUROTEC_FINGER")
            If String.IsNullOrEmpty(strPath) Then
                strPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Neurotec"), "finger")
            End If
            Return strPath
        End Function

        ''' <summary>Takes the finger file once it is no longer being written, and scans it.</summary>
        Private Sub Look(ByVal state As Object)
            Dim arrFinger() As Byte
            SyncLock objLock
                If objTimer Is Nothing Then Return
                Try
                    Dim strPath As String = FingerPath()
                    If Not File.Exists(strPath) Then Return
                    Dim dtmWrite As DateTime = File.GetLastWriteTimeUtc(strPath)
                    If dtmWrite <> dtmSeenWrite Then
                        dtmSeenWrite = dtmWrite
                        Return
                    End If
                    arrFinger = File.ReadAllBytes(strPath)
                    File.Delete(strPath)
                    dtmSeenWrite = DateTime.MinValue
                Catch ex As Exception
                    Return
                End Try
            End SyncLock
            Dim objImage As Neurotec.Images.NGrayscaleImage = Scan(arrFinger)
            Try
                If objOwner IsNot Nothing AndAlso objOwner.InvokeRequired Then
                    objOwner.BeginInvoke(New Action(Of Neurotec.Images.NGrayscaleImage)(AddressOf Deliver), New Object() {objImage})
                Else
                    Deliver(objImage)
                End If
            Catch ex As Exception
                ' A handler failed, or the owner is gone: this press is lost, as on a real scanner.
            End Try
        End Sub

        Private Sub Deliver(ByVal objImage As Neurotec.Images.NGrayscaleImage)
            RaiseEvent FingerPlaced(Me, EventArgs.Empty)
            RaiseEvent ImageScanned(Me, New FPScannerImageScannedEventArgs(objImage))
            RaiseEvent FingerRemoved(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The image of a finger: grey values drawn from its content; blank when empty.</summary>
        Private Shared Function Scan(ByVal arrFinger() As Byte) As Neurotec.Images.NGrayscaleImage
            Dim arrPixels(IMAGE_WIDTH * IMAGE_HEIGHT - 1) As Byte
            If arrFinger.Length = 0 Then
                For i As Integer = 0 To arrPixels.Length - 1
                    arrPixels(i) = 255
                Next
            Else
                Dim ulngState As ULong = VFExtractor.Hash(arrFinger, 0UL)
                For i As Integer = 0 To arrPixels.Length - 1
                    ulngState = VFExtractor.NextValue(ulngState)
                    arrPixels(i) = CByte(ulngState And &HFFUL)
                Next
            End If
            Return New Neurotec.Images.NGrayscaleImage(IMAGE_WIDTH, IMAGE_HEIGHT, arrPixels)
        End Function

    End Class

End Namespace
