' Stand-in for Microsoft Report Viewer (Microsoft.Reporting.WinForms): LocalReport, a report that
' is processed on this computer from a report definition (.rdlc) embedded in the program or loaded
' by LoadReportDefinition.
' Of the definition it reads the data sets and their fields (<DataSets>/<DataSet>/<Fields>).

''' <summary>
''' A local report: the .rdlc named by ReportEmbeddedResource (or the definition loaded in its
''' place) and the data sources that fill its data sets.
''' </summary>
Public Class LocalReport
    Private strReportEmbeddedResource As String = ""
    Private strReportDefinition As String
    Private objResourceAssembly As Assembly
    Private ReadOnly objDataSources As New ReportDataSourceCollection

    ''' <summary>
    ''' The manifest resource name of the .rdlc (e.g. "WinUI.LeaveBalanceReport.rdlc"). As with
    ''' the Report Viewer, it is looked up in the assembly that sets this property.
    ''' </summary>
    Public Property ReportEmbeddedResource() As String
        Get
            Return strReportEmbeddedResource
        End Get
        <MethodImpl(MethodImplOptions.NoInlining)>
        Set(ByVal value As String)
            strReportEmbeddedResource = If(value Is Nothing, "", value)
            objResourceAssembly = Assembly.GetCallingAssembly()
        End Set
    End Property

    ''' <summary>Loads a report definition (the text of an .rdlc), used in place of ReportEmbeddedResource.</summary>
    Public Sub LoadReportDefinition(ByVal report As TextReader)
        strReportDefinition = report.ReadToEnd()
    End Sub

    Public ReadOnly Property DataSources() As ReportDataSourceCollection
        Get
            Return objDataSources
        End Get
    End Property

    ''' <summary>
    ''' The data sets of the report definition, in the order the definition lists them. Throws
    ''' LocalProcessingException when no definition is named, the named resource does not exist,
    ''' or it is not a report definition.
    ''' </summary>
    Friend Function ReadDataSets() As List(Of ReportDataSet)
        Dim lstDataSets As New List(Of ReportDataSet)
        Dim objDocument As XDocument
        Dim objStream As Stream = Nothing

        If strReportEmbeddedResource = "" AndAlso strReportDefinition Is Nothing Then
            Throw New LocalProcessingException("The report definition for report '' has not been specified.")
        End If
        If objResourceAssembly IsNot Nothing AndAlso strReportDefinition Is Nothing Then
            objStream = objResourceAssembly.GetManifestResourceStream(strReportEmbeddedResource)
        End If
        If objStream Is Nothing AndAlso strReportDefinition Is Nothing Then
            Throw New LocalProcessingException("The report definition for report '" & strReportEmbeddedResource & "' has not been specified: the assembly " & _
                If(objResourceAssembly Is Nothing, "", objResourceAssembly.GetName().Name) & " has no embedded resource of that name.")
        End If

        Using objStream
            Try
                objDocument = If(objStream Is Nothing, XDocument.Parse(strReportDefinition), XDocument.Load(objStream))
            Catch ex As Xml.XmlException
                Throw New LocalProcessingException("The definition of the report '" & strReportEmbeddedResource & "' is invalid. " & ex.Message)
            End Try
        End Using
        If objDocument.Root.Name.LocalName <> "Report" Then
            Throw New LocalProcessingException("The definition of the report '" & strReportEmbeddedResource & "' is invalid: its root element is not <Report>.")
        End If

        For Each xDataSet As XElement In ChildElements(ChildElement(objDocument.Root, "DataSets"), "DataSet")
            Dim objDataSet As New ReportDataSet
            objDataSet.Name = CStr(xDataSet.Attribute("Name"))
            For Each xField As XElement In ChildElements(ChildElement(xDataSet, "Fields"), "Field")
                Dim xDataField As XElement = ChildElement(xField, "DataField")
                objDataSet.Fields.Add(New ReportField(CStr(xField.Attribute("Name")), If(xDataField Is Nothing, "", xDataField.Value.Trim)))
            Next
            lstDataSets.Add(objDataSet)
        Next
        Return lstDataSets
    End Function

    Private Shared Function ChildElement(ByVal Parent As XElement, ByVal LocalName As String) As XElement
        Return ChildElements(Parent, LocalName).FirstOrDefault()
    End Function

    Private Shared Function ChildElements(ByVal Parent As XElement, ByVal LocalName As String) As IEnumerable(Of XElement)
        If Parent Is Nothing Then
            Return Enumerable.Empty(Of XElement)()
        End If
        Return Parent.Elements().Where(Function(x) x.Name.LocalName = LocalName)
    End Function
End Class

''' <summary>One data set of a report definition: its name and fields.</summary>
Friend Class ReportDataSet
    Public Name As String = ""
    Public ReadOnly Fields As New List(Of ReportField)
End Class

''' <summary>One field of a data set: the name the report uses and the column it reads ("" for a calculated field).</summary>
Friend Class ReportField
    Public ReadOnly Name As String
    Public ReadOnly DataField As String

    Public Sub New(ByVal Name As String, ByVal DataField As String)
        Me.Name = Name
        Me.DataField = DataField
    End Sub
End Class

''' <summary>An error of local report processing; the viewer shows its message in place of the report.</summary>
Friend Class LocalProcessingException
    Inherits Exception

    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub
End Class
