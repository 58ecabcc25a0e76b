Namespace USBScanner
    ''' <summary>
    ''' Turns the readable VeriFinger settings (percent, false acceptance rate, degrees) into the
    ''' values the extractor and matcher take.
    ''' </summary>
    Public NotInheritable Class VerifingerData

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A quality percent (0-100) on the 0-255 scale, for example 40 gives 102.
        ''' </summary>
        Public Shared Function QualityFromPercent(ByVal Percent As Integer) As Byte
            Return CByte(Percent * 255 \ 100)
        End Function

        ''' <summary>
        ''' A matching threshold from a false acceptance rate written as "0.001 %": the threshold is
        ''' -12 x log10(rate), so 0.1 % gives 36, 0.01 % gives 48 and 0.001 % gives 60.
        ''' </summary>
        Public Shared Function MatchingThresholdFromString(ByVal Value As String) As Integer
            Dim dblPercent As Double = Double.Parse(Value.Replace("%", "").Trim(), Globalization.CultureInfo.InvariantCulture)
            Return CInt(Math.Round(-12 * Math.Log10(dblPercent / 100)))
        End Function

        ''' <summary>
        ''' An angle (0-180 degrees) in the SDK's units, 256 to a full turn, so 180 degrees gives
        ''' 128.
        ''' </summary>
        Public Shared Function MaximalRotationFromDegrees(ByVal Degrees As Integer) As Byte
            Return CByte(Math.Round(Degrees * 256 / 360))
        End Function

    End Class
End Namespace
