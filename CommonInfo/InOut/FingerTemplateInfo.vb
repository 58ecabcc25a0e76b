Namespace InOut
    ''' <summary>
    ''' Holds one enrolled finger template. No caller reads or writes a member yet.
    ''' </summary>
    Public Class FingerTemplateInfo
    End Class
End Namespace
