''' <summary>
''' The host of the matching server, reached at tcp://Name:7500: the computer the program runs
''' on.
''' </summary>
Public NotInheritable Class MachineName

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Name() As String
        Get
            Return Environment.MachineName
        End Get
    End Property

End Class
