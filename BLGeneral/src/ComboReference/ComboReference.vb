Namespace ComboReference
    ''' <summary>
    ''' Combo reference values (e.g. designations) over ComboReferenceDAL, and the company/location
    ''' tree that frm_GE_ComboReference shows when it picks a location.
    ''' </summary>
    Public Class ComboReference
        Private objComboReferenceDAL As New DALGeneral.ComboReference.ComboReferenceDAL

        ''' <summary>
        ''' Columns ComboID, ComboValue. ComboType "" gives the values of every type.
        ''' </summary>
        Public Function GetComboReference(ByVal ComboType As String) As DataTable
            Return objComboReferenceDAL.GetComboReference(ComboType)
        End Function
        ''' <summary>
        ''' ComboID 0 means a new value. Returns the saved info with its ComboID, or Nothing when
        ''' the save failed.
        ''' </summary>
        Public Function SaveComboReference(ByVal objInfo As CommonInfo.Config.ComboReferenceInfo) As CommonInfo.Config.ComboReferenceInfo
            Dim intComboID As Integer = objComboReferenceDAL.SaveComboReference(objInfo)
            If intComboID = 0 Then
                Return Nothing
            End If
            objInfo.ComboID = intComboID
            Return objInfo
        End Function
        Public Function DeleteComboReference(ByVal ComboID As Integer) As Boolean
            Return objComboReferenceDAL.DeleteComboReference(ComboID)
        End Function

        ''' <summary>
        ''' Builds the Company &gt; Location tree: node keys "C"+CompanyID and "L"+LocationID, a
        ''' location under its parent location when that is already in the tree, else under its
        ''' company. SelectNode is a LocationID; its node, when present, is selected.
        ''' </summary>
        Public Sub FillTreeView(ByVal tv As TreeView, ByVal SelectNode As String)
            Dim objBCompany As New BLGeneral.Company.Company
            Dim objBLocation As New BLGeneral.Location.Location
            Dim objInfoLocation As CommonInfo.General.LocationInfo
            Dim dtCompany As DataTable
            Dim dtLocation As DataTable
            Dim CurrentNode, ParentNode As TreeNode

            tv.Nodes.Clear()
            dtCompany = objBCompany.GetCompany(0)
            For intIndex As Integer = 0 To dtCompany.Rows.Count - 1
                CurrentNode = tv.Nodes.Add("C" & dtCompany.Rows(intIndex)("CompanyID").ToString, dtCompany.Rows(intIndex)("Name").ToString.Trim)
                objInfoLocation = New CommonInfo.General.LocationInfo
                objInfoLocation.CompanyID = dtCompany.Rows(intIndex)("CompanyID")
                dtLocation = objBLocation.GetLocation(objInfoLocation)
                For K As Integer = 0 To dtLocation.Rows.Count - 1
                    ParentNode = CurrentNode
                    Dim SearchNode() As TreeNode = tv.Nodes.Find("L" & dtLocation.Rows(K)("ParentID").ToString, True)
                    If SearchNode.Length <> 0 Then
                        ParentNode = SearchNode(0)
                    End If
                    ParentNode.Nodes.Add("L" & dtLocation.Rows(K)("LocationID").ToString, dtLocation.Rows(K)("Description").ToString.Trim)
                Next
            Next
            tv.ExpandAll()
            If SelectNode <> "" Then
                Dim FoundNode() As TreeNode = tv.Nodes.Find("L" & SelectNode, True)
                If FoundNode.Length <> 0 Then
                    tv.SelectedNode = FoundNode(0)
                End If
            End If
        End Sub

    End Class
End Namespace
