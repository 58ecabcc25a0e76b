' Stand-in for the Neurotec VeriFinger SDK for .NET: Neurotec.Biometrics.VFMatcher.
' Identification compares the probe template with each candidate: equal bytes match with score
' MATCH_SCORE, anything else scores 0. The settings are kept but change nothing.

Namespace Biometrics

    Public Class VFMatcher
        Implements IDisposable

        Private Const MATCH_SCORE As Integer = 100

        Private arrProbe() As Byte

        ''' <summary>
        ''' The vendor's engine asks for a component licence here. No licence can be had for this
        ''' stand-in, so, like a licence server that refuses, it always answers not registered.
        ''' </summary>
        Public Shared ReadOnly Property IsRegistered As Boolean
            Get
                Return False
            End Get
        End Property

        Public Property Mode As UInteger
        Public Property MatchingThreshold As Integer
        Public Property MaximalRotation As Byte

        Public Sub New()
        End Sub

        Public Sub IdentifyStart(ByVal template As Byte())
            If Not NFRecord.IsTemplate(template) Then Throw New ArgumentException("The probe is not a finger template.", "template")
            arrProbe = DirectCast(template.Clone(), Byte())
        End Sub

        Public Function IdentifyNext(ByVal template As Byte()) As Integer
            If arrProbe Is Nothing Then Throw New InvalidOperationException("IdentifyStart was not called.")
            Return If(VFExtractor.SameBytes(arrProbe, template), MATCH_SCORE, 0)
        End Function

        Public Sub IdentifyEnd()
            arrProbe = Nothing
        End Sub

        ''' <summary>Holds no native resources.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
