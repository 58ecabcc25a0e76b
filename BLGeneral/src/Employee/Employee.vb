' Business layer for employees: it saves, deletes and queries employee records through
' EmployeeDAL, logs successful changes through EventLogDAL, and builds and updates a WinForms
' TreeView of companies, locations and employees. Saving a new employee first checks for
' duplicates, then takes a key from General.GenerateKey, inserts the row and links the employee to
' every user level. The tree builders key nodes as "C"+CompanyID, "L"+LocationID and
' "E"+EmployeeID. GetTreeItems, UpdateEmployeeinTreeView and DeleteEmployeeinTreeView find nodes
' by those same prefixes, so the key format must stay the same across all of them. Custom-field
' report data is filtered in memory after the DAL load.
Imports DALGeneral
Imports DALGeneral.Employee
Imports DALGeneral.EventLogs
Imports CommonInfo
Namespace Employee
    Public Class Employee
        Public EmployeeID_Str As String
        ''' <summary>
        ''' Each Employee instance creates its own DAL and helper objects when it is constructed;
        ''' instances do not share them.
        ''' </summary>
        Private objEmployeeDAL As New EmployeeDAL()
        Private objEventLogDAL As New EventLogDAL()
        Private ComCont As New BLGeneral.Company.Company()
        ''' <summary>
        ''' Set to zero by the TreeView overload of GetTreeItems before each walk.
        ''' </summary>
        Private Count As Integer
        Private objMenuDAL As New DALGeneral.UserManagement.MenuBuliderDAL
        Private objGeneral As New BLGeneral.General.General
        ''' <summary>
        ''' Returns -1 when the employee is a duplicate, and nothing is written. ID 0 means a new
        ''' employee. Otherwise the saved EmployeeID is returned, or 0 when the write fails.
        ''' </summary>
        Public Function SaveEmployee(ByVal EmpInfo As CommonInfo.General.EmployeeInfo, ByVal isResign As Boolean) As Integer
            ' The duplicate check runs first, so a -1 result generates no key, writes nothing and
            ' logs nothing. The current EmployeeID is passed along with the enroll number and
            ' code.
            If objEmployeeDAL.IsDuplicateEmployee(EmpInfo.EmployeeID, EmpInfo.EnrollNumber, EmpInfo.EmployeeCode) Then
                Return -1
            End If
            If EmpInfo.EmployeeID = 0 Then
                ' A key is drawn only for new employees; if AddEmployee then throws, 0 is returned
                ' and that key is not used again here.
                EmpInfo.EmployeeID = objGeneral.GenerateKey(EnumClass.GenerateKeyType.KeyEmployee)
                Try
                    objEmployeeDAL.AddEmployee(EmpInfo)
                Catch ex As Exception
                    Return 0
                End Try
                ' Menu links are written only after the insert succeeds. This call is outside the
                ' Try, so an exception from it reaches the caller even though the employee row is
                ' already saved.
                AddUserIDLevel(EmpInfo.EmployeeID)
                objEventLogDAL.AddLog(EnumClass.EventState.NormalLog, Date.Now, "frm_GE_Employee_Setup", "Saving For Employee , EnrollNumber is " & EmpInfo.EnrollNumber, "Saving SuccessFully")
                Return EmpInfo.EmployeeID
            Else
                Try
                    ' isResign is passed only on update; new employees are inserted without it.
                    objEmployeeDAL.UpdateEmployee(EmpInfo, isResign)
                Catch ex As Exception
                    Return 0
                End Try
                objEventLogDAL.AddLog(EnumClass.EventState.NormalLog, Date.Now, "frm_GE_Employee_Setup", "Updating For Employee , EnrollNumber is " & EmpInfo.EnrollNumber, "Updating SuccessFully")
                Return EmpInfo.EmployeeID
            End If
        End Function
        ''' <summary>
        ''' CurrentUserID is not passed to the DAL; the number comes only from
        ''' EmployeeDAL.AutoEnrollNumber.
        ''' </summary>
        Public Function AutoEnrollNumber(ByVal CurrentUserID As String) As Long

            Return objEmployeeDAL.AutoEnrollNumber()
        End Function
        Public Function SaveDefaultPermission(ByVal EmployeeID As Integer) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objEmployeeDAL.SaveDefaultPermission(EmployeeID)
            Return (ReturnValue)
        End Function
        Public Function GetEnrolledEmployeeCount() As Long
            Return objEmployeeDAL.GetEnrolledEmployeeCount()
        End Function
        Public Function GetEmployeeEnrollNumber() As DataTable
            Return objEmployeeDAL.GetEmployeeEnrollNumber
        End Function
        ''' <summary>
        ''' The default of 0 goes straight to the DAL. The log entry, which records the ID, is
        ''' written only when the DAL reports success.
        ''' </summary>
        Public Function DeleteEmployee(Optional ByVal EmployeeID As Integer = 0) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objEmployeeDAL.DeleteEmployee(EmployeeID)
            If ReturnValue Then
                objEventLogDAL.AddLog(EnumClass.EventState.NormalLog, Date.Now, "frm_GE_Employee_Setup", "Deleting For Employee , Employee ID is " & EmployeeID, "Deleting SuccessFully")
            End If
            Return (ReturnValue)
        End Function
        Public Function GetEmployee_Browser() As DataTable
            Return objEmployeeDAL.GetEmployee_Browser()
        End Function
        Public Function GetResignedEmployeeList_Report(ByVal ColName As String, ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
            Return objEmployeeDAL.GetResignedEmployeeList_Report(ColName, EmpCri, FromDate, ToDate)
        End Function

        ''' <summary>
        ''' ColName is not sent to the DAL. It is placed in a DataView RowFilter as the body of an
        ''' IN list, so it must already be formatted as filter literals: "'Phone','Address'" gives "
        ''' EmployeeCustomFieldName IN ('Phone','Address')". ToTable returns a new filtered copy.
        ''' When the DAL returns no rows, the result is a new table with no columns rather than the
        ''' source schema.
        ''' </summary>
        Public Function GetResignedCustomEmployeeDataListForReport(ByVal ColName As String, ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
            Dim objTable As New DataTable
            objTable = objEmployeeDAL.GetResignedCustomEmployeeDataListForReport(EmpCri, FromDate, ToDate)

            If objTable.Rows.Count > 0 Then
                objTable.DefaultView.RowFilter = String.Concat(" EmployeeCustomFieldName IN (", ColName, ")")

                Return objTable.DefaultView.ToTable
            Else
                Return (New DataTable())
            End If
        End Function

        Public Function GetEmployee_Report(ByVal EmployeeID As Integer) As DataTable
            Return objEmployeeDAL.GetEmployee_Report(EmployeeID)
        End Function
        Public Function GetEmployeeList_Report(ByVal ColName As String, ByVal EmpCri As String) As DataTable
            Return objEmployeeDAL.GetEmployeeList_Report(ColName, EmpCri)
        End Function

        Public Function GetEmployeebyLocation(ByVal LocationID As Integer, ByVal Userlevel As String, ByVal ResignStatus As Integer) As DataTable
            Dim EmployeeDT As DataTable
            EmployeeDT = objEmployeeDAL.GetEmployeebyLocation(LocationID, Userlevel, ResignStatus)
            Return EmployeeDT
        End Function
        Public Function GetEmployeebyID(ByVal EmployeeID As Integer) As DataTable
            Return objEmployeeDAL.GetEmployeebyID(EmployeeID)
        End Function

        ''' <summary>
        ''' Walks every root node and joins the suffixes of checked nodes whose names start with
        ''' ReturnNodeInit. Each recursive result ends in a comma, and Trim strips commas at both
        ''' ends. For example, checked nodes E3 and E7 with prefix "E" give "3,7," and then "3,7".
        ''' </summary>
        Public Function GetTreeItems(ByVal parTreeView As TreeView, ByVal ReturnNodeInit As String) As String
            Dim strReturn As String = ""
            Count = 0
            For intIndex As Integer = 0 To parTreeView.Nodes.Count - 1
                strReturn &= GetTreeItems(parTreeView.Nodes(intIndex), ReturnNodeInit, True)
            Next
            'Remove end comma.
            Return strReturn.Trim(",")
        End Function
        ''' <summary>
        ''' A checked node that matches returns its own suffix, and its children are not visited;
        ''' otherwise the children are searched. With isRecursive False the caller gets the trimmed
        ''' list. Recursive calls keep the trailing comma so their pieces join correctly.
        ''' </summary>
        Public Function GetTreeItems(ByVal parTreeNode As TreeNode, ByVal ReturnNodeInit As String, Optional ByVal isRecursive As Boolean = False) As String
            'Initialize.
            Dim strReturnNodeInit As String = ""
            If parTreeNode.Name.StartsWith(ReturnNodeInit) And parTreeNode.Checked Then
                ' Replace removes every occurrence of the prefix text in the name, not only the
                ' leading one.
                strReturnNodeInit = parTreeNode.Name.Replace(ReturnNodeInit, "").Trim & ","
                Return strReturnNodeInit
            End If
            For intIndex As Integer = 0 To parTreeNode.Nodes.Count - 1
                strReturnNodeInit &= GetTreeItems(parTreeNode.Nodes(intIndex), ReturnNodeInit, True)
            Next
            If Not isRecursive Then
                Return strReturnNodeInit.Trim(",")
            End If
            Return strReturnNodeInit
        End Function
        ''' <summary>
        ''' Builds the company/location/employee tree from a preloaded EmployeeDT, which needs
        ''' LocationID, EmployeeID and EmployeeName columns; DataTable.Select picks the employees
        ''' for each location. Unlike FillTreeView, it leaves the last location node selected and
        ''' does not expand the tree.
        ''' </summary>
        Public Sub FillTreeViewByMachineID(ByRef tvlocation As TreeView, ByVal EmployeeDT As DataTable, Optional ByVal UserLevel As String = Nothing)
            Dim intIndex As Integer
            Dim InnerdtEmp As DataRow
            Dim dtLocation As New DataTable
            Dim dtEmployee As New DataTable
            Dim K As Integer
            Dim objTcompany As New CommonInfo.General.CompanyInfo
            Dim objBCompany As New BLGeneral.Company.Company
            Dim objBLocation As New BLGeneral.Location.Location
            Dim objInfoLocation As CommonInfo.General.LocationInfo
            Dim CurrentNode, ChildNode As TreeNode
            tvlocation.Nodes.Clear()
            dtEmployee = objBCompany.GetCompany(0)
            For intIndex = 0 To dtEmployee.Rows.Count - 1
                CurrentNode = tvlocation.Nodes.Add("C" + dtEmployee.Rows(intIndex).Item("CompanyID").ToString, dtEmployee.Rows(intIndex).Item("Name"))
                If CurrentNode IsNot Nothing Then
                    objInfoLocation = New CommonInfo.General.LocationInfo
                    objInfoLocation.CompanyID = dtEmployee.Rows(intIndex).Item("CompanyID")
                    dtLocation = objBLocation.GetLocation(objInfoLocation)
                    For K = 0 To dtLocation.Rows.Count - 1
                        ' SelectedNode works as the insertion cursor. It is reset to the company
                        ' node before each location, so a location whose parent is not found goes
                        ' directly under its company.
                        tvlocation.SelectedNode = CurrentNode
                        ' Find with searchAllChildren True searches the whole tree, including
                        ' earlier companies, for the parent location. A parent that comes later in
                        ' dtLocation is not in the tree yet, so that child goes under the company
                        ' instead. Example: row L5 (parent 0) followed by L9 (parent 5) nests L9
                        ' under L5, but the reverse order puts both under the company.
                        Dim SearchNode() As TreeNode = tvlocation.Nodes.Find("L" & dtLocation.Rows(K)("ParentID"), True)
                        If SearchNode.Length <> 0 Then
                            tvlocation.SelectedNode = SearchNode(0)
                            ChildNode = tvlocation.SelectedNode.Nodes.Add("L" & dtLocation.Rows(K)("LocationID"), dtLocation.Rows(K)("Description").ToString.Trim)
                        Else
                            ChildNode = tvlocation.SelectedNode.Nodes.Add("L" & dtLocation.Rows(K)("LocationID"), dtLocation.Rows(K)("Description").ToString.Trim)
                        End If
                        If ChildNode IsNot Nothing Then
                            tvlocation.SelectedNode = ChildNode
                            For Each InnerdtEmp In EmployeeDT.Select("LocationID = " & dtLocation.Rows(K)("LocationID"))
                                ' Employee nodes use image index 1 for both the normal and the
                                ' selected state.
                                tvlocation.SelectedNode.Nodes.Add(("E" + CStr(InnerdtEmp("EmployeeID").ToString.Trim)), CStr(InnerdtEmp("EmployeeName").ToString.Trim), 1, 1)
                            Next
                        End If
                    Next
                End If
            Next
        End Sub
        ''' <summary>
        ''' Same tree layout as FillTreeViewByMachineID, but employees are loaded per location
        ''' through GetEmployeebyLocation with UserLevel and ResignStatus, which means one DAL query
        ''' per location. At the end the first company is selected and every node is expanded.
        ''' </summary>
        Public Sub FillTreeView(ByRef TV As TreeView, ByVal ResignStatus As Integer, Optional ByVal UserLevel As String = Nothing)
            Dim intIndex As Integer
            Dim dtEmployee As New DataTable
            Dim dtLocation As New DataTable
            Dim intEmpIndex As Integer
            Dim dtEmployeeInForm As DataTable
            Dim K As Integer
            Dim objTcompany As New CommonInfo.General.CompanyInfo
            Dim objBCompany As New BLGeneral.Company.Company
            Dim objBLocation As New BLGeneral.Location.Location
            Dim objInfoLocation As CommonInfo.General.LocationInfo
            Dim CurrentNode, ChildNode As TreeNode
            TV.Nodes.Clear()
            dtEmployee = objBCompany.GetCompany(0)
            For intIndex = 0 To dtEmployee.Rows.Count - 1
                CurrentNode = TV.Nodes.Add("C" + dtEmployee.Rows(intIndex).Item("CompanyID").ToString, dtEmployee.Rows(intIndex).Item("Name"))
                If CurrentNode IsNot Nothing Then
                    objInfoLocation = New CommonInfo.General.LocationInfo
                    objInfoLocation.CompanyID = dtEmployee.Rows(intIndex).Item("CompanyID")
                    dtLocation = objBLocation.GetLocation(objInfoLocation)
                    For K = 0 To dtLocation.Rows.Count - 1
                        TV.SelectedNode = CurrentNode
                        Dim SearchNode() As TreeNode = TV.Nodes.Find("L" & dtLocation.Rows(K)("ParentID"), True)
                        If SearchNode.Length <> 0 Then
                            TV.SelectedNode = SearchNode(0)

                            ChildNode = TV.SelectedNode.Nodes.Add("L" & dtLocation.Rows(K)("LocationID"), dtLocation.Rows(K)("Description").ToString.Trim)
                        Else
                            ChildNode = TV.SelectedNode.Nodes.Add("L" & dtLocation.Rows(K)("LocationID"), dtLocation.Rows(K)("Description").ToString.Trim)
                        End If
                        If ChildNode IsNot Nothing Then
                            TV.SelectedNode = ChildNode
                            dtEmployeeInForm = GetEmployeebyLocation(dtLocation.Rows(K).Item("LocationID"), UserLevel, ResignStatus)
                            If dtEmployeeInForm.Rows.Count > 0 Then
                                For intEmpIndex = 0 To dtEmployeeInForm.Rows.Count - 1
                                    TV.SelectedNode.Nodes.Add(("E" + CStr(dtEmployeeInForm.Rows(intEmpIndex)("EmployeeID").ToString.Trim)), CStr(dtEmployeeInForm.Rows(intEmpIndex)("EmployeeName").ToString.Trim), 1, 1)
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            If TV.Nodes.Count > 0 Then TV.SelectedNode = TV.Nodes(0)
            TV.ExpandAll()
        End Sub
        ''' <summary>
        ''' Adds EnrollNumber and LocationID as Int64 columns and Name with DataColumn's default
        ''' String type. Calling it on a table that already has these column names throws, because
        ''' column names must be unique.
        ''' </summary>
        Public Sub FormatDataTable(ByRef dt As DataTable)
            Dim dtc As New DataColumn()
            dtc.DataType = System.Type.GetType("System.Int64")
            dtc.ColumnName = "EnrollNumber"
            dt.Columns.Add(dtc)
            dtc = New DataColumn()
            dtc.ColumnName = "Name"
            dt.Columns.Add(dtc)
            dtc = New DataColumn()
            dtc.DataType = System.Type.GetType("System.Int64")
            dtc.ColumnName = "LocationID"
            dt.Columns.Add(dtc)
        End Sub
        ''' <summary>
        ''' If the employee node already sits under the target location, it is renamed and
        ''' highlighted in place. Otherwise it is removed and added again under the "L"+LocationID
        ''' node. If that location node is missing, an existing employee node is removed and nothing
        ''' is added back.
        ''' </summary>
        Public Sub UpdateEmployeeinTreeView(ByVal tvLocation As TreeView, _
                                            ByVal EmployeeID As Integer, _
                                            ByVal EmployeeNo As String, _
                                            ByVal EmployeeName As String, _
                                            ByVal LocationID As Integer)

            Dim SearchNode() As TreeNode = tvLocation.Nodes.Find("E" & EmployeeID, True)
            Dim ChildNode As TreeNode
            If SearchNode.Length > 0 Then
                ' If parent location is same then
                If SearchNode(0).Parent.Name = "L" & LocationID Then
                    SearchNode(0).Text = EmployeeName
                    ' A blue background with white text marks the node as just saved; this method
                    ' does not clear that highlight.
                    SearchNode(0).BackColor = Color.Blue
                    SearchNode(0).ForeColor = Color.White
                    tvLocation.SelectedNode = SearchNode(0)
                    Exit Sub
                Else
                    SearchNode(0).Remove()
                End If
            End If
            SearchNode = tvLocation.Nodes.Find("L" & LocationID, True)
            If SearchNode.Length > 0 Then
                ChildNode = SearchNode(0).Nodes.Add(("E" + CStr(EmployeeID.ToString.Trim)), CStr(EmployeeName.ToString.Trim), 1, 1)
                ChildNode.BackColor = Color.Blue
                ChildNode.ForeColor = Color.White
                tvLocation.SelectedNode = ChildNode
            End If
        End Sub
        Public Sub DeleteEmployeeinTreeView(ByVal tvLocation As TreeView, _
                                           ByVal EmployeeID As Integer)
            ' Removes only the first node keyed "E"+EmployeeID; an ID that is not in the tree is
            ' ignored.
            Dim SearchNode() As TreeNode = tvLocation.Nodes.Find("E" & EmployeeID, True)
            If SearchNode.Length > 0 Then
                SearchNode(0).Remove()
            End If
        End Sub
        ''' <summary>
        ''' Links the new employee to every user level returned by GetUserLevel(0), skipping rows
        ''' whose SysID is DBNull, and passes the ID as a string. SaveEmployee ignores the Boolean
        ''' result.
        ''' </summary>
        Private Function AddUserIDLevel(ByVal EmployeeID As Integer) As Boolean
            Dim dalUserLevel As New DALGeneral.UserManagement.UserLevelDAL
            Dim objDAL As New DALGeneral.UserManagement.MenuBuliderDAL
            Dim dt As New DataTable
            dt = dalUserLevel.GetUserLevel(0)
            If dt.Rows.Count > 0 Then
                For Each row As DataRow In dt.Rows
                    If Not IsDBNull(row("SysID")) Then
                        objDAL.SaveMenuUserEmployee(row("SysID"), CStr(EmployeeID))
                    End If
                Next
            End If

        End Function

#Region "Custom Employee Data"
        Public Function GetCustomEmployeeData(ByVal EmployeeID As Integer) As DataTable
            Return objEmployeeDAL.GetCustomEmployeeData(EmployeeID)
        End Function
        Public Function GetCustomEmployeeDataForReport(ByVal EmployeeID As Integer) As DataTable
            Return objEmployeeDAL.GetCustomEmployeeDataForReport(EmployeeID)
        End Function
        Public Function SaveCustomEmployeeData(ByVal EmployeeID As Integer, ByVal EmployeeFieldID As Integer, ByVal FieldValue As String) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objEmployeeDAL.SaveCustomEmployeeData(EmployeeID, EmployeeFieldID, FieldValue)
            If ReturnValue Then
                objEventLogDAL.AddLog(EnumClass.EventState.NormalLog, Date.Now, "frm_GE_Employee_Setup", "Saving For Customer Data", "Saving SuccessFully")
            End If
            Return (ReturnValue)
        End Function
        Public Function DeleteEmployeeCustomDataByEmployeeID(ByVal EmployeeID As Integer) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objEmployeeDAL.DeleteEmployeeCustomDataByEmployeeID(EmployeeID)
            If ReturnValue Then
                objEventLogDAL.AddLog(EnumClass.EventState.NormalLog, Date.Now, "frm_GE_Employee_Setup", "Deleting For Customer Data", "Deleteing SuccessFully")
            End If
            Return (ReturnValue)
        End Function
        ''' <summary>
        ''' Same in-memory IN-list filter as GetResignedCustomEmployeeDataListForReport, but without
        ''' the date range.
        ''' </summary>
        Public Function GetCustomEmployeeDataListForReport(ByVal ColName As String, ByVal EmpCri As String) As DataTable
            Dim objTable As New DataTable

            objTable = objEmployeeDAL.GetCustomEmployeeDataListForReport(EmpCri)

            If objTable.Rows.Count > 0 Then
                objTable.DefaultView.RowFilter = String.Concat(" EmployeeCustomFieldName IN (", ColName, ")")

                Return objTable.DefaultView.ToTable
            Else
                Return (New DataTable())
            End If
        End Function
#End Region

        Public Function GetEmployeeField(ByVal TableName As String) As DataTable
            Return objEmployeeDAL.GetEmployeeField(TableName)
        End Function
        Public Function GetAllLocation() As DataTable
            Return objEmployeeDAL.GetAllLocation()
        End Function

    End Class

End Namespace
