' Edits a list of reference values or picks a location from a tree, depending on the combo type
' given to the constructor. With "Location" the load shows the tree panel, and OK, Enter or a
' double-click reads the chosen node's id into intLocatonID and closes the form. Any other type
' shows the list editor. A list click puts the entry's id in the shared intComboID, Save and
' Delete act on that id, and every path resets it to 0 afterwards.
Imports System.ComponentModel
Imports CommonInfo.General
Imports CommonInfo.Config
Imports System.Data.SqlClient
Public Class frm_GE_ComboReference
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilt on each Save, so no values carry over from an earlier save.
    ''' </summary>
    Private objComboRefInfo As ComboReferenceInfo
    Private objComboRef As New BLGeneral.ComboReference.ComboReference
    ''' <summary>
    ''' The picked node's id is left here for the caller to read after the form closes; it is set
    ''' only when a selection is accepted.
    ''' </summary>
    Public intLocatonID As Integer

    ''' <summary>
    ''' Only the value "Company" lets nodes whose names start with "C" be accepted as well as "L"
    ''' nodes.
    ''' </summary>
    Public strSelectMode As String = ""
    ''' <summary>
    ''' Set to True only when a company node was picked, so a caller can tell the two kinds of id
    ''' apart in intLocatonID.
    ''' </summary>
    Public isSelectCompany As Boolean = False
    ''' <summary>
    ''' Shared, so every instance of this form reads and writes the same current entry id. It is set
    ''' by a list click, reset to 0 by New, by list load and after Save or Delete, and used by both
    ''' Save and Delete.
    ''' </summary>
    Public Shared intComboID As Integer
    Private strComboType As String
    ''' <summary>
    ''' Shared like intComboID; this form only ever resets it to 0.
    ''' </summary>
    Public Shared RefID As Integer
    Public SelectNode As String = ""

    Public Sub New(ByVal cboType As String)
        InitializeComponent()
        Me.strComboType = cboType
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Comparing a string with Nothing treats Nothing as empty, so blank text skips the save
        ' and only resets RefID.
        If txtReference.Text <> Nothing Then

            objComboRefInfo = New ComboReferenceInfo
            objComboRefInfo.ComboID = intComboID
            objComboRefInfo.ComboValue = txtReference.Text
            objComboRefInfo.ComboType = strComboType
            ' The list is reloaded only when the save returns an object, but the text and id are
            ' cleared either way.
            If Not IsNothing(objComboRef.SaveComboReference(objComboRefInfo)) Then
                RefreshList()
            End If
            txtReference.Clear()
            intComboID = 0

            RefID = 0
        Else
            RefID = 0
        End If


    End Sub

    Private Sub txtReference_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReference.Validating
        ' The trimmed length must stay under 50: a 50-character entry cancels validation and keeps
        ' focus in the box.
        If txtReference.Text.Trim.Length >= 50 Then
            MsgBox("Number of characters is overflow ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "NorlaRen")
            e.Cancel = True
        End If
    End Sub

    Private Sub frm_GE_ComboReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The type passed to the constructor chooses the mode; the parameterless constructor
        ' leaves it unset, which gives list mode.
        If strComboType = "Location" Then
            EnableReference()
            Me.Text = strComboType
            objComboRef.FillTreeView(tvLocation, SelectNode.Trim)
        Else
            ToolStrip1.BringToFront()
            Me.pnlLocation.Visible = False
            ' The shared id is cleared on load so that an id picked on an earlier instance is not
            ' saved or deleted here.
            intComboID = 0
            RefreshList()
            Me.Height += 25
        End If
    End Sub

    Public Sub EnableReference()
        Me.pnlLocation.Visible = True

        ToolStrip1.Visible = False
        ToolStrip1.SendToBack()
        lstReference.Visible = False

        panelDetails.Visible = False

        ' Sizes the form to the tree panel plus 25, so it does not depend on the list layout.
        Me.Height = Me.pnlLocation.Height + 25

    End Sub

    Private Sub RefreshList()
        ' The members are set before the DataSource so the bound list shows ComboValue and
        ' SelectedValue returns ComboID.
        lstReference.DisplayMember = "ComboValue"
        lstReference.ValueMember = "ComboID"
        lstReference.DataSource = objComboRef.GetComboReference("")
        lstReference.Refresh()
    End Sub



    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click


        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else


            ' A False result keeps the current id and text, so the user can retry or choose
            ' another entry.
            If objComboRef.DeleteComboReference(intComboID) = True Then
                RefreshList()
                txtReference.Text = Nothing
                intComboID = 0
                RefID = 0
            Else
                MessageBox.Show("Delete Record Not Found !", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub lstReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstReference.Click
        ' Empty text means no item is under the click, so the current id is kept.
        If lstReference.Text <> Nothing Then
            intComboID = CInt(lstReference.SelectedValue)
            txtReference.Text = lstReference.Text.Trim
        End If
    End Sub

    Private Sub tvLocation_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'clicking enter key on treeview
        If Asc(e.KeyChar) = 13 Then
            ' Enter (character 13) follows the same selection rules as OK and double-click.
            If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "L" Then
                intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
                Me.Close()

            ElseIf strSelectMode = "Company" Then
                If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "C" Then
                    intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
                    isSelectCompany = True
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub tvLocation_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocation.NodeMouseDoubleClick

        ' Node names are a type letter plus a number. For "L12", Left gives "L" and Right(name, 3
        ' - 1) gives "12", so the id is 12.
        If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "L" Then
            intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
            Me.Close()
        ElseIf strSelectMode = "Company" Then
            If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "C" Then
                intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
                isSelectCompany = True
                Me.Close()

            End If

        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        intComboID = 0
        txtReference.Text = ""

        ' Clears the list selection so a later click is needed to load an existing id again.
        Me.lstReference.SelectedItem = Nothing
        Me.txtReference.Focus()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Without a selected node, OK does nothing and the form stays open.
        If tvLocation.SelectedNode Is Nothing Then Exit Sub
        If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "L" Then
            intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
            Me.Close()
        ElseIf strSelectMode = "Company" Then
            If Strings.Left(tvLocation.SelectedNode.Name.ToString(), 1) = "C" Then
                intLocatonID = CInt(Strings.Right(tvLocation.SelectedNode.Name.ToString(), Len(tvLocation.SelectedNode.Name.ToString()) - 1))
                isSelectCompany = True
                Me.Close()
            End If
        End If
    End Sub
End Class
