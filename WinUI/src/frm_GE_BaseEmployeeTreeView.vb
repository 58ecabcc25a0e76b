' A base form that shows an employee tree on one side, with a toggle button and a splitter that
' collapse and restore the tree's width. Focused text boxes and combo boxes are tinted. On load
' the form wires the focus handlers, records the tree's starting size and puts the button at the
' tree's right edge, centred vertically. TreeViewSize is shared by the click and splitter handlers
' as the width to restore. Refresh_Tree fills the tree, and GetSelectedNodes turns the checked "E"
' nodes into a comma-separated list.
Imports System.Windows.Forms

Public Class frm_GE_BaseEmployeeTreeView
    ''' <summary>
    ''' TreeViewSize remembers the expanded width; DefaultSizes keeps the load-time size for when
    ''' that width has been zeroed.
    ''' </summary>
    Dim TreeViewSize As New Size
    Dim DefaultSizes As New Size

    'Button Caption
    Const m_ButIn = "<<<"
    Const m_ButOut = ">>>"

#Region "Control Highlighting"
    ''' <summary>
    ''' The method calls itself on any control that has children, so controls inside panels and
    ''' group boxes also get the handlers.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        For Each ctl As Control In ControlContainers.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                AddHandler ctl.Enter, AddressOf ProcessEnter
                AddHandler ctl.Leave, AddressOf ProcessLeave
            End If
            If ctl.HasChildren Then
                AddEventHandalers(ctl)
            End If
        Next
    End Sub

    Private Sub frm_GE_BaseEmployeeTreeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        tvLocation.SendToBack()
        AddEventHandalers(Me)
        TreeViewSize = tvLocation.Size
        DefaultSizes = tvLocation.Size
        btnClick.Text = m_ButIn
        btnClick.Image = My.Resources.arrow
        ' MoveButton halves Y, so the extra 59 moves the button about 29 px below the tree's
        ' middle.
        MoveButton(tvLocation.Size.Width, tvLocation.Height + 59)
    End Sub
    Private Sub MoveButton(ByVal X As Integer, ByVal Y As Integer)
        Dim P_NewLoc As New Point
        P_NewLoc.X = X
        ' The division gives a Double that is rounded into the Integer coordinate. For example,
        ' Y=400 and a button height of 50 give 175.
        P_NewLoc.Y = Y / 2 - btnClick.Height / 2
        btnClick.Location = P_NewLoc
        btnClick.BringToFront()
    End Sub
    Private Sub ProcessLeave(ByVal sender As Object, _
ByVal e As System.EventArgs)
        ' Disabled controls keep their current colour.
        If CType(sender, Control).Enabled Then
            CType(sender, Control).BackColor = System.Drawing. _
              Color.FromKnownColor(Drawing.KnownColor.Window)
        End If
    End Sub
    Private Sub ProcessEnter(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        If CType(sender, Control).Enabled Then
            CType(sender, Control).BackColor = System.Drawing. _
                         ColorTranslator.FromOle(RGB(228, 252, 249))
        End If
    End Sub
#End Region


#Region "For SET FORM TITLE"
    ''' <summary>
    ''' Any text from the first " - " onward is removed before the new title is added. For example,
    ''' "Employees - Item A" with "Item B" becomes "Employees - Item B", and an empty itemTitle
    ''' leaves just "Employees".
    ''' </summary>
    Protected Sub SetFormTitle(ByVal itemTitle As String)
        Dim MTI_Separator = " - "

        Dim formTitle = Me.Text
        If Me.Text.Contains(MTI_Separator) Then
            formTitle = formTitle.Remove(Me.Text.IndexOf(MTI_Separator))
        End If

        If String.IsNullOrEmpty(itemTitle) Then
            Me.Text = formTitle
        Else
            Me.Text = formTitle + MTI_Separator + itemTitle
        End If
    End Sub
#End Region

#Region "Tree View Control"
    Public Sub Refresh_Tree(ByVal argRequireCheckbox As Boolean, ByVal ResignStatus As Integer)
        Dim obj_Emp As New BLGeneral.Employee.Employee
        tvLocation.CheckBoxes = argRequireCheckbox

        ' The resign status and Global_UserLevel are passed to FillTreeView without change; this
        ' method only sets the checkbox mode and then selects the first root node.
        obj_Emp.FillTreeView(tvLocation, ResignStatus, Global_UserLevel)

        If tvLocation.Nodes.Count > 0 Then
            tvLocation.SelectedNode = tvLocation.Nodes(0)
        End If
    End Sub

    Private Sub tvLocation_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLocation.AfterCheck
        Dim newCheckedNode As New TreeNode
        Dim i As Integer

        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                ' Setting Checked raises AfterCheck again for each child, so the check spreads
                ' down the whole subtree, not just one level.
                e.Node.Nodes(i).Checked = e.Node.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only leaf nodes are unchecked here; a node that has children is searched but never unchecked
    ''' itself.
    ''' </summary>
    Protected Sub Unselect(ByVal Node As TreeNode)
        If Not Node Is Nothing Then
            Dim intLoop As Integer
            For intLoop = 0 To Node.Nodes.Count - 1
                If Node.Nodes(intLoop).Nodes.Count > 0 Then
                    Unselect(Node.Nodes(intLoop))
                Else
                    Node.Nodes(intLoop).Checked = False
                End If
            Next

        End If
    End Sub

    Protected Function GetSelectedNodes() As String
        Dim childCheckedItems As String = Nothing
        childCheckedItems = GetTreeItems(tvLocation, "E")
        Return childCheckedItems
    End Function

    Private Function GetTreeItems(ByVal parTreeView As TreeView, ByVal ReturnNodeInit As String) As String
        Dim StrReturnNodes As String = ""
        Dim intLoop As Integer

        For intLoop = 0 To parTreeView.Nodes.Count - 1
            StrReturnNodes += GetTreeItems(parTreeView.Nodes.Item(intLoop), ReturnNodeInit, True)

        Next
        ' Trim removes the trailing comma left by the node-level calls. For example, "1,2,"
        ' becomes "1,2", and no checked nodes gives "".
        Return StrReturnNodes.Trim(",")
    End Function

    Private Function GetTreeItems(ByVal parTreeNode As TreeNode, ByVal ReturnNodeInit As String, Optional ByVal isRecursive As Boolean = False) As String
        Dim StrReturnNodes As String = ""
        Dim intLoop As Integer

        ' A checked node with the prefix is returned at once, so its descendants are never
        ' searched. Replace strips every copy of the prefix, so a checked "E12" yields "12,".
        If (parTreeNode.Name.StartsWith(ReturnNodeInit) And parTreeNode.Checked) Then
            StrReturnNodes = parTreeNode.Name.Replace(ReturnNodeInit, "").Trim() + ","
            Return StrReturnNodes
        End If

        For intLoop = 0 To parTreeNode.Nodes.Count - 1
            StrReturnNodes += GetTreeItems(parTreeNode.Nodes.Item(intLoop), ReturnNodeInit, True)
        Next

        ' Only the outermost call trims the commas; recursive calls keep them so results can be
        ' joined.
        If (Not isRecursive) Then Return StrReturnNodes.Trim(",")

        Return StrReturnNodes

    End Function

    Private Sub btnClick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClick.Click

        Dim TempWidth As Integer = 0
        ' When collapsing, the width is set to 0 only for the control, and TreeViewSize is put
        ' back so the expanded width is still remembered.
        If tvLocation.Size.Width <> 0 Then
            TempWidth = TreeViewSize.Width
            TreeViewSize.Width = 0
            tvLocation.Size = TreeViewSize
            TreeViewSize.Width = TempWidth
            btnClick.Image = My.Resources.arrow
            btnClick.Text = m_ButOut
        Else
            ' A zero remembered width means the splitter collapsed the tree, so the load-time size
            ' is used instead.
            If TreeViewSize.Width <> 0 Then
                tvLocation.Size = TreeViewSize
            Else
                tvLocation.Size = DefaultSizes
                btnClick.Image = My.Resources.arrow
            End If
            btnClick.Text = m_ButIn
        End If
        ' Unlike Load, this passes the plain height, so the button ends up centred on the tree.
        MoveButton(tvLocation.Size.Width, tvLocation.Height)
    End Sub
#End Region

#Region "Button Click Events"
    Private Sub btnClick_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClick.MouseHover
        btnClick.Cursor = Cursors.Hand
        If tvLocation.Size.Width <> 0 Then
            btnClick.Image = My.Resources.arrow_over
        Else
            btnClick.Image = My.Resources.arrow_over
        End If
        ' The button is set to 8 px wide on hover, and MouseLeave sets the same width again.
        ButtonWithChange(8)
    End Sub
#End Region

#Region "Splitter Event"
    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles TreeViewSplitter.SplitterMoved
        ' At 25 px or less the tree collapses fully and the remembered width is cleared, so the
        ' next button click restores DefaultSizes.
        If tvLocation.Size.Width <= 25 Then
            btnClick.Text = m_ButOut
            TreeViewSize.Width = 0
            tvLocation.Size = TreeViewSize
            MoveButton(tvLocation.Size.Width, tvLocation.Height)
            btnClick.Image = My.Resources.arrow_over
        Else
            TreeViewSize = tvLocation.Size
            MoveButton(tvLocation.Size.Width, tvLocation.Height)
            btnClick.Image = My.Resources.arrow_over
        End If
    End Sub

    Private Sub frm_GE_BaseEmployeeTreeView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MoveButton(tvLocation.Size.Width, tvLocation.Height)
    End Sub

    Private Sub Splitter1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles TreeViewSplitter.SplitterMoving
        ' While the tree is narrow, it is held at the form's origin during the drag.
        If tvLocation.Size.Width <= 25 Then
            Dim P_Location = New Point(0, 0)
            tvLocation.Location = P_Location
        End If
    End Sub
#End Region

#Region "Resize The Button With Size"
    Private Sub ButtonWithChange(ByVal Width As Integer)
        Dim P_Size = New Size()
        P_Size = btnClick.Size
        P_Size.Width = Width

        ' Size is a structure, so the changed copy must be assigned back; only the width changes
        ' and the height is kept.
        btnClick.Size = P_Size
    End Sub
#End Region

    Private Sub btnClick_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClick.MouseLeave
        ' The button goes back to its 8 px width and the normal arrow image when the pointer
        ' leaves.
        ButtonWithChange(8)
        If tvLocation.Size.Width <> 0 Then
            btnClick.Image = My.Resources.arrow
        Else
            btnClick.Image = My.Resources.arrow
        End If
    End Sub


End Class
