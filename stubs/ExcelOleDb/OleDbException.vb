' Stand-in for System.Data.OleDb.OleDbException: the error the Jet Excel driver raises for a file
' or sheet it cannot read.
Public Class OleDbException
    Inherits Exception

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class
