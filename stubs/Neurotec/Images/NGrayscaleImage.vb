' Stand-in for the Neurotec VeriFinger SDK for .NET: Neurotec.Images.NGrayscaleImage.
' An 8-bit grey image as the stand-in scanner delivers it. Callers clone and dispose it; the pixels
' are read by the stand-in extractor.

Namespace Images

    Public Class NGrayscaleImage
        Implements ICloneable, IDisposable

        Private ReadOnly intWidth As Integer
        Private ReadOnly intHeight As Integer
        Private ReadOnly arrPixels() As Byte

        Friend Sub New(ByVal width As Integer, ByVal height As Integer, ByVal pixels() As Byte)
            If pixels Is Nothing OrElse pixels.Length <> width * height Then Throw New ArgumentException("The pixels do not fill the image.", "pixels")
            intWidth = width
            intHeight = height
            arrPixels = pixels
        End Sub

        Friend ReadOnly Property Width As Integer
            Get
                Return intWidth
            End Get
        End Property

        Friend ReadOnly Property Height As Integer
            Get
                Return intHeight
            End Get
        End Property

        ''' <summary>Row by row from the top, one byte per pixel (0 black, 255 white).</summary>
        Friend ReadOnly Property Pixels As Byte()
            Get
                Return arrPixels
            End Get
        End Property

        Public Function Clone() As Object Implements ICloneable.Clone
            Return New NGrayscaleImage(intWidth, intHeight, DirectCast(arrPixels.Clone(), Byte()))
        End Function

        ''' <summary>The pixels are managed memory here, so there is nothing to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
