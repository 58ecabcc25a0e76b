' Stand-in for the Neurotec VeriFinger SDK for .NET: Neurotec.Biometrics.VFExtractor and its
' setting enumerations.
' Extract turns an image into a template (see NFRecord.vb) that depends on every pixel, so the
' same image always gives the same template; an image of one even shade has no ridges and gives
' none. The settings are kept but change nothing.

Namespace Biometrics

    Public Enum VfeTemplateSize
        Small = 0
        Large = 1
    End Enum

    Public Enum VfeReturnedImage
        None = 0
        Binarized = 1
        Skeletonized = 2
    End Enum

    Public Class VFExtractor
        Implements IDisposable

        Private Const MIN_MINUTIAE As Integer = 12
        Private Const MINUTIA_SPREAD As Integer = 29

        ''' <summary>
        ''' The vendor's engine asks for a component licence here. No licence can be had for this
        ''' stand-in, so, like a licence server that refuses, it always answers not registered.
        ''' </summary>
        Public Shared ReadOnly Property IsRegistered As Boolean
            Get
                Return False
            End Get
        End Property

        Public Property UseQuality As Boolean
        Public Property QualityThreshold As Byte
        Public Property Mode As UInteger
        Public Property TemplateSize As VfeTemplateSize
        Public Property ReturnedImage As VfeReturnedImage
        Public Property GeneralizationThreshold As Integer
        Public Property GeneralizationMaximalRotation As Byte

        Public Sub New()
        End Sub

        ''' <summary>The template of the image, or Nothing for an image without ridges.</summary>
        Public Function Extract(ByVal image As Neurotec.Images.NGrayscaleImage, ByVal position As NFPosition, ByVal impressionType As NFImpressionType) As Byte()
            If image Is Nothing Then Throw New ArgumentNullException("image")
            Dim arrPixels() As Byte = image.Pixels
            Dim blnEven As Boolean = True
            For Each b As Byte In arrPixels
                If b <> arrPixels(0) Then
                    blnEven = False
                    Exit For
                End If
            Next
            If blnEven Then Return Nothing

            Dim ulngState As ULong = Hash(arrPixels, CULng(image.Width) << 32 Or CULng(image.Height))
            Dim intCount As Integer = MIN_MINUTIAE + CInt(ulngState Mod CULng(MINUTIA_SPREAD))
            Dim arrTemplate(NFRecord.HEADER_SIZE + intCount * NFRecord.MINUTIA_SIZE - 1) As Byte
            Array.Copy(NFRecord.Magic, arrTemplate, NFRecord.Magic.Length)
            arrTemplate(NFRecord.Magic.Length) = CByte(intCount)
            For i As Integer = 0 To intCount - 1
                Dim intAt As Integer = NFRecord.HEADER_SIZE + i * NFRecord.MINUTIA_SIZE
                ulngState = NextValue(ulngState)
                Dim intX As Integer = CInt(ulngState Mod CULng(image.Width))
                ulngState = NextValue(ulngState)
                Dim intY As Integer = CInt(ulngState Mod CULng(image.Height))
                ulngState = NextValue(ulngState)
                arrTemplate(intAt) = CByte(intX And &HFF)
                arrTemplate(intAt + 1) = CByte(intX >> 8)
                arrTemplate(intAt + 2) = CByte(intY And &HFF)
                arrTemplate(intAt + 3) = CByte(intY >> 8)
                arrTemplate(intAt + 4) = CByte(ulngState And &HFFUL)
            Next
            Return arrTemplate
        End Function

        ''' <summary>
        ''' One template from several scans of a finger: they must all be the same template, which
        ''' is returned; otherwise Nothing and a count of 0.
        ''' </summary>
        Public Function Generalize(ByVal templates As Byte()(), ByRef generalizedCount As Integer) As Byte()
            generalizedCount = 0
            If templates Is Nothing OrElse templates.Length = 0 Then Return Nothing
            For Each arrTemplate As Byte() In templates
                If Not NFRecord.IsTemplate(arrTemplate) OrElse Not SameBytes(arrTemplate, templates(0)) Then Return Nothing
            Next
            generalizedCount = templates.Length
            Return DirectCast(templates(0).Clone(), Byte())
        End Function

        ''' <summary>Holds no native resources.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared Function SameBytes(ByVal arrA() As Byte, ByVal arrB() As Byte) As Boolean
            If arrA Is Nothing OrElse arrB Is Nothing OrElse arrA.Length <> arrB.Length Then Return False
            For i As Integer = 0 To arrA.Length - 1
                If arrA(i) <> arrB(i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>64-bit FNV-1a over the bytes, started from a salt.</summary>
        Friend Shared Function Hash(ByVal arrData() As Byte, ByVal ulngSalt As ULong) As ULong
            Dim ulngHash As ULong = 14695981039346656037UL Xor ulngSalt
            For Each b As Byte In arrData
                ulngHash = (ulngHash Xor b) * 1099511628211UL
            Next
            Return ulngHash Or 1UL
        End Function

        ''' <summary>xorshift64 step.</summary>
        Friend Shared Function NextValue(ByVal ulngState As ULong) As ULong
            ulngState = ulngState Xor (ulngState << 13)
            ulngState = ulngState Xor (ulngState >> 7)
            Return ulngState Xor (ulngState << 17)
        End Function

    End Class

End Namespace
