' Stand-in for Microsoft Enterprise Library, Data Access Application Block:
' the namespace Microsoft.Practices.EnterpriseLibrary.Data.Sql. Two DALs import it and use none
' of its types; this one type keeps the namespace in the assembly.

Namespace Sql

    ''' <summary>A SQL Server database: a Database over the provider factory it is given.</summary>
    Public Class SqlDatabase
        Inherits Database

        Public Sub New(ByVal connectionString As String, ByVal dbProviderFactory As DbProviderFactory)
            MyBase.New(connectionString, dbProviderFactory)
        End Sub

    End Class

End Namespace
