' Stand-in for the Neurotec VeriFinger SDK for .NET: Neurotec.Biometrics.NFRecord, the finger
' template, and the enumerations the extractor takes.
'
' Template layout of this stand-in: "NFST", one byte N = minutia count, then N minutiae of five
' bytes each (X and Y as little-endian 16-bit values, then the direction, 256 steps to a turn).

Namespace Biometrics

    Public Enum NFPosition
        Unknown = 0
    End Enum

    Public Enum NFImpressionType
        LiveScanPlain = 0
    End Enum

    Public Class NFRecord

        Friend Const MINUTIA_SIZE As Integer = 5
        Friend Const HEADER_SIZE As Integer = 5
        Friend Shared ReadOnly Magic() As Byte = System.Text.Encoding.ASCII.GetBytes("NFST")

        Private ReadOnly objMinutiae As MinutiaCollection

        ''' <summary>Reads a template; throws when the bytes are not one.</summary>
        Public Sub New(ByVal buffer As Byte())
            If buffer Is Nothing Then Throw New ArgumentNullException("buffer")
            If Not IsTemplate(buffer) Then Throw New ArgumentException("The buffer does not hold a finger template.", "buffer")
            objMinutiae = New MinutiaCollection(buffer(Magic.Length))
        End Sub

        Public ReadOnly Property Minutiae As MinutiaCollection
            Get
                Return objMinutiae
            End Get
        End Property

        Friend Shared Function IsTemplate(ByVal buffer As Byte()) As Boolean
            If buffer Is Nothing OrElse buffer.Length < HEADER_SIZE Then Return False
            For i As Integer = 0 To Magic.Length - 1
                If buffer(i) <> Magic(i) Then Return False
            Next
            Return buffer.Length = HEADER_SIZE + buffer(Magic.Length) * MINUTIA_SIZE
        End Function

        Public Class MinutiaCollection
            Private ReadOnly intCount As Integer

            Friend Sub New(ByVal count As Integer)
                intCount = count
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return intCount
                End Get
            End Property
        End Class

    End Class

End Namespace
