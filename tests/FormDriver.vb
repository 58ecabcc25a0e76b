''' <summary>
''' Drives WinUI's forms from a test as a person would: finds a control or tool strip item by its
''' designer name (the form's members are Friend), clicks a grid cell, and reaches the default
''' instance (My.Forms) that other forms write to.
''' </summary>
Friend Module FormDriver

    ''' <summary>The control or tool strip item named Name anywhere on frmOwner.</summary>
    Public Function Find(Of T As Class)(ByVal frmOwner As Control, ByVal Name As String) As T
        Dim ctlFound() As Control = frmOwner.Controls.Find(Name, True)
        If ctlFound.Length > 0 Then Return TryCast(ctlFound(0), T)
        For Each tspStrip As ToolStrip In AllControls(frmOwner).OfType(Of ToolStrip)()
            Dim tsiFound() As ToolStripItem = tspStrip.Items.Find(Name, True)
            If tsiFound.Length > 0 Then Return TryCast(tsiFound(0), T)
        Next
        Throw New ArgumentException(Name & " is not on " & frmOwner.Name)
    End Function

    Private Function AllControls(ByVal ctlParent As Control) As IEnumerable(Of Control)
        Return ctlParent.Controls.Cast(Of Control).SelectMany(Function(ctl) {ctl}.Concat(AllControls(ctl)))
    End Function

    ''' <summary>Makes the cell current and raises the grid's CellClick, as a mouse click does.</summary>
    Public Sub ClickCell(ByVal grdGrid As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        grdGrid.CurrentCell = grdGrid.Item(ColumnIndex, RowIndex)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(grdGrid, New Object() {New DataGridViewCellEventArgs(ColumnIndex, RowIndex)})
    End Sub

    ''' <summary>The default instance of a WinUI form (My.Forms.FormName).</summary>
    Public Function DefaultForm(ByVal FormName As String) As Form
        Dim typMyProject As Type = GetType(WinUI.mdiMain).Assembly.GetType("WinUI.My.MyProject")
        Dim objForms As Object = typMyProject.GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(objForms.GetType().GetProperty(FormName).GetValue(objForms), Form)
    End Function

    ''' <summary>A Public field of WinUI's SubMain module, such as Global_UserLevel.</summary>
    Public Sub SetSubMainField(ByVal FieldName As String, ByVal Value As Object)
        GetType(WinUI.mdiMain).Assembly.GetType("WinUI.SubMain").GetField(FieldName).SetValue(Nothing, Value)
    End Sub

End Module

''' <summary>
''' Answers the message boxes shown while a test drives a form: a timer on the test's thread (it
''' ticks inside each box's modal loop) keeps the box's text in Messages and ends the box with Yes
''' when it asks Yes or No, else with OK. Mono's box is the form MessageBox+MessageBoxForm; its text
''' and buttons are its fields msgbox_text and msgbox_buttons.
''' </summary>
Friend Class MessageBoxAnswerer
    Implements IDisposable

    Private WithEvents tmrAnswer As New Timer With {.Interval = 100}
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        tmrAnswer.Start()
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        Const FIELD_FLAGS As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        For Each frmBox As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frmBox.GetType().Name = "MessageBoxForm" AndAlso frmBox.Visible AndAlso frmBox.DialogResult = DialogResult.None Then
                Dim enmButtons As MessageBoxButtons = CType(frmBox.GetType().GetField("msgbox_buttons", FIELD_FLAGS).GetValue(frmBox), MessageBoxButtons)
                Messages.Add(CStr(frmBox.GetType().GetField("msgbox_text", FIELD_FLAGS).GetValue(frmBox)))
                frmBox.DialogResult = If(enmButtons = MessageBoxButtons.YesNo Or enmButtons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
    End Sub

End Class
