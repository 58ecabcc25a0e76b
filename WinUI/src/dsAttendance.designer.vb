Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAttendance"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsAttendance
    Inherits Global.System.Data.DataSet
    
    Private tabledtAttendance As dtAttendanceDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("dtAttendance")) Is Nothing) Then
                MyBase.Tables.Add(New dtAttendanceDataTable(ds.Tables("dtAttendance")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtAttendance() As dtAttendanceDataTable
        Get
            Return Me.tabledtAttendance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAttendance = CType(MyBase.Clone,dsAttendance)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("dtAttendance")) Is Nothing) Then
                MyBase.Tables.Add(New dtAttendanceDataTable(ds.Tables("dtAttendance")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabledtAttendance = CType(MyBase.Tables("dtAttendance"),dtAttendanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtAttendance) Is Nothing) Then
                Me.tabledtAttendance.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAttendance"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAttendance.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtAttendance = New dtAttendanceDataTable()
        MyBase.Tables.Add(Me.tabledtAttendance)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtAttendance() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAttendance = New dsAttendance()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    Public Delegate Sub dtAttendanceRowChangeEventHandler(ByVal sender As Object, ByVal e As dtAttendanceRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtAttendanceDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnEmployeeID As Global.System.Data.DataColumn
        
        Private columnEmployeeCode As Global.System.Data.DataColumn
        
        Private columnEmployeeName As Global.System.Data.DataColumn
        
        Private columnShortCode As Global.System.Data.DataColumn
        
        Private columnLocDescription As Global.System.Data.DataColumn
        
        Private columnShiftCode As Global.System.Data.DataColumn
        
        Private columnShiftName As Global.System.Data.DataColumn
        
        Private columnCalculatedDate As Global.System.Data.DataColumn
        
        Private columnDutyTime As Global.System.Data.DataColumn
        
        Private columnDutyIn As Global.System.Data.DataColumn
        
        Private columnDutyOut As Global.System.Data.DataColumn
        
        Private columnActualTime As Global.System.Data.DataColumn
        
        Private columnActualIn As Global.System.Data.DataColumn
        
        Private columnActualOut As Global.System.Data.DataColumn
        
        Private columnOffDay As Global.System.Data.DataColumn
        
        Private columnAttendanceDay As Global.System.Data.DataColumn
        
        Private columnSWComment As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnWorkingHour As Global.System.Data.DataColumn
        
        Private columnAbsent As Global.System.Data.DataColumn
        
        Private columnLeaveName As Global.System.Data.DataColumn
        
        Private columnLeaveType As Global.System.Data.DataColumn
        
        Private columnLeaveDay As Global.System.Data.DataColumn
        
        Private columnLate_Min As Global.System.Data.DataColumn
        
        Private columnLate_Hour As Global.System.Data.DataColumn
        
        Private columnLate_Day As Global.System.Data.DataColumn
        
        Private columnLate_Count As Global.System.Data.DataColumn
        
        Private columnEarlyOut_Min As Global.System.Data.DataColumn
        
        Private columnEarlyOut_Hour As Global.System.Data.DataColumn
        
        Private columnEarlyOut_Day As Global.System.Data.DataColumn
        
        Private columnEarlyOut_Count As Global.System.Data.DataColumn
        
        Private columnOT_Min As Global.System.Data.DataColumn
        
        Private columnOT_Hour As Global.System.Data.DataColumn
        
        Private columnOT_Day As Global.System.Data.DataColumn
        
        Private columnOT_Count As Global.System.Data.DataColumn
        
        Private columnEarlyOT_Min As Global.System.Data.DataColumn
        
        Private columnEarlyOT_Hour As Global.System.Data.DataColumn
        
        Private columnEarlyOT_Day As Global.System.Data.DataColumn
        
        Private columnEarlyOT_Count As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtAttendance"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmployeeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmployeeCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeeCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmployeeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShortCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShortCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LocDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CalculatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DutyTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDutyTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DutyInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDutyIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DutyOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDutyOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActualTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActualTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActualInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActualIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActualOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActualOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OffDayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOffDay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AttendanceDayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttendanceDay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SWCommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSWComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WorkingHourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWorkingHour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbsentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbsent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeaveNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeaveName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeaveTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeaveType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeaveDayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeaveDay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Late_MinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLate_Min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Late_HourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLate_Hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Late_DayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLate_Day
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Late_CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLate_Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOut_MinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOut_Min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOut_HourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOut_Hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOut_DayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOut_Day
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOut_CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOut_Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OT_MinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOT_Min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OT_HourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOT_Hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OT_DayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOT_Day
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OT_CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOT_Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOT_MinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOT_Min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOT_HourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOT_Hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOT_DayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOT_Day
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EarlyOT_CountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyOT_Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtAttendanceRow
            Get
                Return CType(Me.Rows(index),dtAttendanceRow)
            End Get
        End Property
        
        Public Event dtAttendanceRowChanging As dtAttendanceRowChangeEventHandler
        
        Public Event dtAttendanceRowChanged As dtAttendanceRowChangeEventHandler
        
        Public Event dtAttendanceRowDeleting As dtAttendanceRowChangeEventHandler
        
        Public Event dtAttendanceRowDeleted As dtAttendanceRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtAttendanceRow(ByVal row As dtAttendanceRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtAttendanceRow( _
                    ByVal EmployeeID As String,  _
                    ByVal EmployeeCode As String,  _
                    ByVal EmployeeName As String,  _
                    ByVal ShortCode As String,  _
                    ByVal LocDescription As String,  _
                    ByVal ShiftCode As Date,  _
                    ByVal ShiftName As String,  _
                    ByVal CalculatedDate As String,  _
                    ByVal DutyTime As String,  _
                    ByVal DutyIn As String,  _
                    ByVal DutyOut As String,  _
                    ByVal ActualTime As String,  _
                    ByVal ActualIn As String,  _
                    ByVal ActualOut As String,  _
                    ByVal OffDay As String,  _
                    ByVal AttendanceDay As String,  _
                    ByVal SWComment As String,  _
                    ByVal Comment As String,  _
                    ByVal WorkingHour As String,  _
                    ByVal Absent As String,  _
                    ByVal LeaveName As String,  _
                    ByVal LeaveType As String,  _
                    ByVal LeaveDay As String,  _
                    ByVal Late_Min As String,  _
                    ByVal Late_Hour As String,  _
                    ByVal Late_Day As String,  _
                    ByVal Late_Count As String,  _
                    ByVal EarlyOut_Min As String,  _
                    ByVal EarlyOut_Hour As String,  _
                    ByVal EarlyOut_Day As String,  _
                    ByVal EarlyOut_Count As String,  _
                    ByVal OT_Min As String,  _
                    ByVal OT_Hour As String,  _
                    ByVal OT_Day As String,  _
                    ByVal OT_Count As String,  _
                    ByVal EarlyOT_Min As String,  _
                    ByVal EarlyOT_Hour As String,  _
                    ByVal EarlyOT_Day As String,  _
                    ByVal EarlyOT_Count As String) As dtAttendanceRow
            Dim rowdtAttendanceRow As dtAttendanceRow = CType(Me.NewRow,dtAttendanceRow)
            Dim columnValuesArray() As Object = New Object() {EmployeeID, EmployeeCode, EmployeeName, ShortCode, LocDescription, ShiftCode, ShiftName, CalculatedDate, DutyTime, DutyIn, DutyOut, ActualTime, ActualIn, ActualOut, OffDay, AttendanceDay, SWComment, Comment, WorkingHour, Absent, LeaveName, LeaveType, LeaveDay, Late_Min, Late_Hour, Late_Day, Late_Count, EarlyOut_Min, EarlyOut_Hour, EarlyOut_Day, EarlyOut_Count, OT_Min, OT_Hour, OT_Day, OT_Count, EarlyOT_Min, EarlyOT_Hour, EarlyOT_Day, EarlyOT_Count}
            rowdtAttendanceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtAttendanceRow)
            Return rowdtAttendanceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtAttendanceDataTable = CType(MyBase.Clone,dtAttendanceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtAttendanceDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnEmployeeID = Me.Columns("EmployeeID")
            Me.columnEmployeeCode = Me.Columns("EmployeeCode")
            Me.columnEmployeeName = Me.Columns("EmployeeName")
            Me.columnShortCode = Me.Columns("ShortCode")
            Me.columnLocDescription = Me.Columns("LocDescription")
            Me.columnShiftCode = Me.Columns("ShiftCode")
            Me.columnShiftName = Me.Columns("ShiftName")
            Me.columnCalculatedDate = Me.Columns("CalculatedDate")
            Me.columnDutyTime = Me.Columns("DutyTime")
            Me.columnDutyIn = Me.Columns("DutyIn")
            Me.columnDutyOut = Me.Columns("DutyOut")
            Me.columnActualTime = Me.Columns("ActualTime")
            Me.columnActualIn = Me.Columns("ActualIn")
            Me.columnActualOut = Me.Columns("ActualOut")
            Me.columnOffDay = Me.Columns("OffDay")
            Me.columnAttendanceDay = Me.Columns("AttendanceDay")
            Me.columnSWComment = Me.Columns("SWComment")
            Me.columnComment = Me.Columns("Comment")
            Me.columnWorkingHour = Me.Columns("WorkingHour")
            Me.columnAbsent = Me.Columns("Absent")
            Me.columnLeaveName = Me.Columns("LeaveName")
            Me.columnLeaveType = Me.Columns("LeaveType")
            Me.columnLeaveDay = Me.Columns("LeaveDay")
            Me.columnLate_Min = Me.Columns("Late_Min")
            Me.columnLate_Hour = Me.Columns("Late_Hour")
            Me.columnLate_Day = Me.Columns("Late_Day")
            Me.columnLate_Count = Me.Columns("Late_Count")
            Me.columnEarlyOut_Min = Me.Columns("EarlyOut_Min")
            Me.columnEarlyOut_Hour = Me.Columns("EarlyOut_Hour")
            Me.columnEarlyOut_Day = Me.Columns("EarlyOut_Day")
            Me.columnEarlyOut_Count = Me.Columns("EarlyOut_Count")
            Me.columnOT_Min = Me.Columns("OT_Min")
            Me.columnOT_Hour = Me.Columns("OT_Hour")
            Me.columnOT_Day = Me.Columns("OT_Day")
            Me.columnOT_Count = Me.Columns("OT_Count")
            Me.columnEarlyOT_Min = Me.Columns("EarlyOT_Min")
            Me.columnEarlyOT_Hour = Me.Columns("EarlyOT_Hour")
            Me.columnEarlyOT_Day = Me.Columns("EarlyOT_Day")
            Me.columnEarlyOT_Count = Me.Columns("EarlyOT_Count")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnEmployeeID = New Global.System.Data.DataColumn("EmployeeID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmployeeID)
            Me.columnEmployeeCode = New Global.System.Data.DataColumn("EmployeeCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmployeeCode)
            Me.columnEmployeeName = New Global.System.Data.DataColumn("EmployeeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmployeeName)
            Me.columnShortCode = New Global.System.Data.DataColumn("ShortCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnShortCode)
            Me.columnLocDescription = New Global.System.Data.DataColumn("LocDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLocDescription)
            Me.columnShiftCode = New Global.System.Data.DataColumn("ShiftCode", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnShiftCode)
            Me.columnShiftName = New Global.System.Data.DataColumn("ShiftName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnShiftName)
            Me.columnCalculatedDate = New Global.System.Data.DataColumn("CalculatedDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCalculatedDate)
            Me.columnDutyTime = New Global.System.Data.DataColumn("DutyTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDutyTime)
            Me.columnDutyIn = New Global.System.Data.DataColumn("DutyIn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDutyIn)
            Me.columnDutyOut = New Global.System.Data.DataColumn("DutyOut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDutyOut)
            Me.columnActualTime = New Global.System.Data.DataColumn("ActualTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnActualTime)
            Me.columnActualIn = New Global.System.Data.DataColumn("ActualIn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnActualIn)
            Me.columnActualOut = New Global.System.Data.DataColumn("ActualOut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnActualOut)
            Me.columnOffDay = New Global.System.Data.DataColumn("OffDay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOffDay)
            Me.columnAttendanceDay = New Global.System.Data.DataColumn("AttendanceDay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAttendanceDay)
            Me.columnSWComment = New Global.System.Data.DataColumn("SWComment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSWComment)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnComment)
            Me.columnWorkingHour = New Global.System.Data.DataColumn("WorkingHour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnWorkingHour)
            Me.columnAbsent = New Global.System.Data.DataColumn("Absent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAbsent)
            Me.columnLeaveName = New Global.System.Data.DataColumn("LeaveName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLeaveName)
            Me.columnLeaveType = New Global.System.Data.DataColumn("LeaveType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLeaveType)
            Me.columnLeaveDay = New Global.System.Data.DataColumn("LeaveDay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLeaveDay)
            Me.columnLate_Min = New Global.System.Data.DataColumn("Late_Min", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLate_Min)
            Me.columnLate_Hour = New Global.System.Data.DataColumn("Late_Hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLate_Hour)
            Me.columnLate_Day = New Global.System.Data.DataColumn("Late_Day", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLate_Day)
            Me.columnLate_Count = New Global.System.Data.DataColumn("Late_Count", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLate_Count)
            Me.columnEarlyOut_Min = New Global.System.Data.DataColumn("EarlyOut_Min", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOut_Min)
            Me.columnEarlyOut_Hour = New Global.System.Data.DataColumn("EarlyOut_Hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOut_Hour)
            Me.columnEarlyOut_Day = New Global.System.Data.DataColumn("EarlyOut_Day", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOut_Day)
            Me.columnEarlyOut_Count = New Global.System.Data.DataColumn("EarlyOut_Count", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOut_Count)
            Me.columnOT_Min = New Global.System.Data.DataColumn("OT_Min", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOT_Min)
            Me.columnOT_Hour = New Global.System.Data.DataColumn("OT_Hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOT_Hour)
            Me.columnOT_Day = New Global.System.Data.DataColumn("OT_Day", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOT_Day)
            Me.columnOT_Count = New Global.System.Data.DataColumn("OT_Count", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOT_Count)
            Me.columnEarlyOT_Min = New Global.System.Data.DataColumn("EarlyOT_Min", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOT_Min)
            Me.columnEarlyOT_Hour = New Global.System.Data.DataColumn("EarlyOT_Hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOT_Hour)
            Me.columnEarlyOT_Day = New Global.System.Data.DataColumn("EarlyOT_Day", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOT_Day)
            Me.columnEarlyOT_Count = New Global.System.Data.DataColumn("EarlyOT_Count", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEarlyOT_Count)
            Me.columnLocDescription.Caption = "Description"
            Me.columnShiftCode.Caption = "ShiftDate"
            Me.columnShiftName.Caption = "ShiftID"
            Me.columnLeaveName.Caption = "LeaveID"
            Me.columnEarlyOT_Count.Caption = "LeaveCode"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtAttendanceRow() As dtAttendanceRow
            Return CType(Me.NewRow,dtAttendanceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtAttendanceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtAttendanceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtAttendanceRowChangedEvent) Is Nothing) Then
                RaiseEvent dtAttendanceRowChanged(Me, New dtAttendanceRowChangeEvent(CType(e.Row,dtAttendanceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtAttendanceRowChangingEvent) Is Nothing) Then
                RaiseEvent dtAttendanceRowChanging(Me, New dtAttendanceRowChangeEvent(CType(e.Row,dtAttendanceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtAttendanceRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtAttendanceRowDeleted(Me, New dtAttendanceRowChangeEvent(CType(e.Row,dtAttendanceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtAttendanceRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtAttendanceRowDeleting(Me, New dtAttendanceRowChangeEvent(CType(e.Row,dtAttendanceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtAttendanceRow(ByVal row As dtAttendanceRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAttendance = New dsAttendance()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtAttendanceDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtAttendanceRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtAttendance As dtAttendanceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtAttendance = CType(Me.Table,dtAttendanceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmployeeID() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EmployeeIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeID' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EmployeeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmployeeCode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EmployeeCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeCode' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EmployeeCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmployeeName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EmployeeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeName' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EmployeeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShortCode() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ShortCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShortCode' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ShortCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LocDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.LocDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocDescription' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.LocDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftCode() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ShiftCodeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftCode' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ShiftCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ShiftNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftName' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CalculatedDate() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.CalculatedDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculatedDate' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.CalculatedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DutyTime() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.DutyTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DutyTime' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.DutyTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DutyIn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.DutyInColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DutyIn' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.DutyInColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DutyOut() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.DutyOutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DutyOut' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.DutyOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActualTime() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ActualTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActualTime' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ActualTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActualIn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ActualInColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActualIn' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ActualInColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActualOut() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.ActualOutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActualOut' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.ActualOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OffDay() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.OffDayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OffDay' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.OffDayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AttendanceDay() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.AttendanceDayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttendanceDay' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.AttendanceDayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SWComment() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.SWCommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SWComment' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.SWCommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comment' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkingHour() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.WorkingHourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WorkingHour' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.WorkingHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Absent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.AbsentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Absent' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.AbsentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeaveName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.LeaveNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LeaveName' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.LeaveNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeaveType() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.LeaveTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LeaveType' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.LeaveTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeaveDay() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.LeaveDayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LeaveDay' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.LeaveDayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Late_Min() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.Late_MinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Late_Min' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.Late_MinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Late_Hour() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.Late_HourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Late_Hour' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.Late_HourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Late_Day() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.Late_DayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Late_Day' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.Late_DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Late_Count() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.Late_CountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Late_Count' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.Late_CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOut_Min() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOut_MinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOut_Min' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOut_MinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOut_Hour() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOut_HourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOut_Hour' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOut_HourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOut_Day() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOut_DayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOut_Day' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOut_DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOut_Count() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOut_CountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOut_Count' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOut_CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OT_Min() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.OT_MinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OT_Min' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.OT_MinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OT_Hour() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.OT_HourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OT_Hour' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.OT_HourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OT_Day() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.OT_DayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OT_Day' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.OT_DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OT_Count() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.OT_CountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OT_Count' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.OT_CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOT_Min() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOT_MinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOT_Min' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOT_MinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOT_Hour() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOT_HourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOT_Hour' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOT_HourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOT_Day() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOT_DayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOT_Day' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOT_DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EarlyOT_Count() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtAttendance.EarlyOT_CountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyOT_Count' in table 'dtAttendance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtAttendance.EarlyOT_CountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployeeIDNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EmployeeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployeeIDNull()
            Me(Me.tabledtAttendance.EmployeeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployeeCodeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EmployeeCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployeeCodeNull()
            Me(Me.tabledtAttendance.EmployeeCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployeeNameNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EmployeeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployeeNameNull()
            Me(Me.tabledtAttendance.EmployeeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShortCodeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ShortCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShortCodeNull()
            Me(Me.tabledtAttendance.ShortCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLocDescriptionNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.LocDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLocDescriptionNull()
            Me(Me.tabledtAttendance.LocDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftCodeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ShiftCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftCodeNull()
            Me(Me.tabledtAttendance.ShiftCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftNameNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ShiftNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftNameNull()
            Me(Me.tabledtAttendance.ShiftNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCalculatedDateNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.CalculatedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCalculatedDateNull()
            Me(Me.tabledtAttendance.CalculatedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDutyTimeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.DutyTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDutyTimeNull()
            Me(Me.tabledtAttendance.DutyTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDutyInNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.DutyInColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDutyInNull()
            Me(Me.tabledtAttendance.DutyInColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDutyOutNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.DutyOutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDutyOutNull()
            Me(Me.tabledtAttendance.DutyOutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsActualTimeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ActualTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetActualTimeNull()
            Me(Me.tabledtAttendance.ActualTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsActualInNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ActualInColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetActualInNull()
            Me(Me.tabledtAttendance.ActualInColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsActualOutNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.ActualOutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetActualOutNull()
            Me(Me.tabledtAttendance.ActualOutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOffDayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.OffDayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOffDayNull()
            Me(Me.tabledtAttendance.OffDayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAttendanceDayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.AttendanceDayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAttendanceDayNull()
            Me(Me.tabledtAttendance.AttendanceDayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSWCommentNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.SWCommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSWCommentNull()
            Me(Me.tabledtAttendance.SWCommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCommentNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.CommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCommentNull()
            Me(Me.tabledtAttendance.CommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkingHourNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.WorkingHourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkingHourNull()
            Me(Me.tabledtAttendance.WorkingHourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbsentNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.AbsentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbsentNull()
            Me(Me.tabledtAttendance.AbsentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeaveNameNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.LeaveNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeaveNameNull()
            Me(Me.tabledtAttendance.LeaveNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeaveTypeNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.LeaveTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeaveTypeNull()
            Me(Me.tabledtAttendance.LeaveTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeaveDayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.LeaveDayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeaveDayNull()
            Me(Me.tabledtAttendance.LeaveDayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLate_MinNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.Late_MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLate_MinNull()
            Me(Me.tabledtAttendance.Late_MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLate_HourNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.Late_HourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLate_HourNull()
            Me(Me.tabledtAttendance.Late_HourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLate_DayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.Late_DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLate_DayNull()
            Me(Me.tabledtAttendance.Late_DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLate_CountNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.Late_CountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLate_CountNull()
            Me(Me.tabledtAttendance.Late_CountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOut_MinNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOut_MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOut_MinNull()
            Me(Me.tabledtAttendance.EarlyOut_MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOut_HourNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOut_HourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOut_HourNull()
            Me(Me.tabledtAttendance.EarlyOut_HourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOut_DayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOut_DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOut_DayNull()
            Me(Me.tabledtAttendance.EarlyOut_DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOut_CountNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOut_CountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOut_CountNull()
            Me(Me.tabledtAttendance.EarlyOut_CountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOT_MinNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.OT_MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOT_MinNull()
            Me(Me.tabledtAttendance.OT_MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOT_HourNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.OT_HourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOT_HourNull()
            Me(Me.tabledtAttendance.OT_HourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOT_DayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.OT_DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOT_DayNull()
            Me(Me.tabledtAttendance.OT_DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOT_CountNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.OT_CountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOT_CountNull()
            Me(Me.tabledtAttendance.OT_CountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOT_MinNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOT_MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOT_MinNull()
            Me(Me.tabledtAttendance.EarlyOT_MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOT_HourNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOT_HourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOT_HourNull()
            Me(Me.tabledtAttendance.EarlyOT_HourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOT_DayNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOT_DayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOT_DayNull()
            Me(Me.tabledtAttendance.EarlyOT_DayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarlyOT_CountNull() As Boolean
            Return Me.IsNull(Me.tabledtAttendance.EarlyOT_CountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarlyOT_CountNull()
            Me(Me.tabledtAttendance.EarlyOT_CountColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtAttendanceRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtAttendanceRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtAttendanceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtAttendanceRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
