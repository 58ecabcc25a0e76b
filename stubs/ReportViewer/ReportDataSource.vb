' Stand-in for Microsoft Report Viewer (Microsoft.Reporting.WinForms): ReportDataSource and
' ReportDataSourceCollection, the data that a local report's data sets are filled from.

''' <summary>
''' The data of one data set of the report: Name is the data set's name in the .rdlc, Value the
''' rows (a DataTable, DataView, BindingSource or any list).
''' </summary>
Public Class ReportDataSource
    Private strName As String = ""
    Private objValue As Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal Name As String, ByVal DataSourceValue As Object)
        strName = Name
        objValue = DataSourceValue
    End Sub

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return objValue
        End Get
        Set(ByVal value As Object)
            objValue = value
        End Set
    End Property
End Class

''' <summary>The data sources of a LocalReport, looked up by name as the report processing does.</summary>
Public Class ReportDataSourceCollection
    Inherits Collection(Of ReportDataSource)

    ''' <summary>The data source of exactly that name, or Nothing.</summary>
    Default Public Overloads ReadOnly Property Item(ByVal Name As String) As ReportDataSource
        Get
            For Each objSource As ReportDataSource In Me
                If String.Equals(objSource.Name, Name, StringComparison.Ordinal) Then
                    Return objSource
                End If
            Next
            Return Nothing
        End Get
    End Property
End Class
