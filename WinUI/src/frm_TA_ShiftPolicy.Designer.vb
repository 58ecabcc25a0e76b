<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_ShiftPolicy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDefault = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnExit = New System.Windows.Forms.ToolStripButton
        Me.grdShift = New System.Windows.Forms.DataGridView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtShortCode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDutyIn = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDutyOut = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpEarlyOT = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtpLate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpEarlyOut = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpOTStart = New System.Windows.Forms.DateTimePicker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabBreakTime = New System.Windows.Forms.TabPage
        Me.dgBreakTime = New System.Windows.Forms.DataGridView
        Me.pnlBreakButtons = New System.Windows.Forms.Panel
        Me.btnAddBreak = New System.Windows.Forms.Button
        Me.btnEditBreak = New System.Windows.Forms.Button
        Me.btnRemoveBreak = New System.Windows.Forms.Button
        Me.tabFormula = New System.Windows.Forms.TabPage
        Me.dgFormula = New System.Windows.Forms.DataGridView
        Me.tabSummary = New System.Windows.Forms.TabPage
        Me.dgFormulaSummary = New System.Windows.Forms.DataGridView
        Me.dgShiftSummary = New System.Windows.Forms.DataGridView
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetail.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabBreakTime.SuspendLayout()
        CType(Me.dgBreakTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBreakButtons.SuspendLayout()
        Me.tabFormula.SuspendLayout()
        CType(Me.dgFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSummary.SuspendLayout()
        CType(Me.dgFormulaSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgShiftSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.ToolStripSeparator1, Me.btnSave, Me.ToolStripSeparator2, Me.btnDelete, Me.ToolStripSeparator3, Me.btnDefault, Me.ToolStripSeparator4, Me.btnExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.Image = My.Resources.Resources.New1
        Me.btnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(52, 52)
        Me.btnNew.Text = "New"
        Me.btnNew.ToolTipText = "New Ctrl+N"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(52, 52)
        Me.btnSave.Text = "Save"
        Me.btnSave.ToolTipText = "Save Ctrl+S"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(52, 52)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.ToolTipText = "Delete Ctrl+D"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'btnDefault
        '
        Me.btnDefault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDefault.Image = My.Resources.Resources.checkstate
        Me.btnDefault.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(52, 52)
        Me.btnDefault.Text = "Default"
        Me.btnDefault.ToolTipText = "Make Default Shift"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'btnExit
        '
        Me.btnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExit.Image = My.Resources.Resources.Exit1
        Me.btnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(52, 52)
        Me.btnExit.Text = "Close"
        '
        'grdShift
        '
        Me.grdShift.AllowUserToAddRows = False
        Me.grdShift.AllowUserToDeleteRows = False
        Me.grdShift.AllowUserToResizeRows = False
        Me.grdShift.BackgroundColor = System.Drawing.Color.White
        Me.grdShift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdShift.Dock = System.Windows.Forms.DockStyle.Left
        Me.grdShift.Location = New System.Drawing.Point(0, 55)
        Me.grdShift.MultiSelect = False
        Me.grdShift.Name = "grdShift"
        Me.grdShift.ReadOnly = True
        Me.grdShift.RowHeadersVisible = False
        Me.grdShift.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdShift.Size = New System.Drawing.Size(300, 495)
        Me.grdShift.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(300, 55)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 495)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'pnlDetail
        '
        Me.pnlDetail.BackColor = System.Drawing.Color.Transparent
        Me.pnlDetail.Controls.Add(Me.Label1)
        Me.pnlDetail.Controls.Add(Me.txtDescription)
        Me.pnlDetail.Controls.Add(Me.Label2)
        Me.pnlDetail.Controls.Add(Me.txtShortCode)
        Me.pnlDetail.Controls.Add(Me.Label3)
        Me.pnlDetail.Controls.Add(Me.dtpDutyIn)
        Me.pnlDetail.Controls.Add(Me.Label4)
        Me.pnlDetail.Controls.Add(Me.dtpDutyOut)
        Me.pnlDetail.Controls.Add(Me.Label5)
        Me.pnlDetail.Controls.Add(Me.dtpEarlyOT)
        Me.pnlDetail.Controls.Add(Me.Label6)
        Me.pnlDetail.Controls.Add(Me.dtpLate)
        Me.pnlDetail.Controls.Add(Me.Label7)
        Me.pnlDetail.Controls.Add(Me.dtpEarlyOut)
        Me.pnlDetail.Controls.Add(Me.Label8)
        Me.pnlDetail.Controls.Add(Me.dtpOTStart)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetail.Location = New System.Drawing.Point(303, 55)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(597, 130)
        Me.pnlDetail.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(90, 12)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(200, 21)
        Me.txtDescription.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Short Code"
        '
        'txtShortCode
        '
        Me.txtShortCode.Location = New System.Drawing.Point(390, 12)
        Me.txtShortCode.MaxLength = 20
        Me.txtShortCode.Name = "txtShortCode"
        Me.txtShortCode.Size = New System.Drawing.Size(90, 21)
        Me.txtShortCode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Duty In"
        '
        'dtpDutyIn
        '
        Me.dtpDutyIn.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpDutyIn.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpDutyIn.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpDutyIn.Format = My.MySettings.Default.dtpFormat
        Me.dtpDutyIn.Location = New System.Drawing.Point(90, 45)
        Me.dtpDutyIn.Name = "dtpDutyIn"
        Me.dtpDutyIn.ShowUpDown = True
        Me.dtpDutyIn.Size = New System.Drawing.Size(100, 21)
        Me.dtpDutyIn.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(310, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Duty Out"
        '
        'dtpDutyOut
        '
        Me.dtpDutyOut.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpDutyOut.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpDutyOut.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpDutyOut.Format = My.MySettings.Default.dtpFormat
        Me.dtpDutyOut.Location = New System.Drawing.Point(390, 45)
        Me.dtpDutyOut.Name = "dtpDutyOut"
        Me.dtpDutyOut.ShowUpDown = True
        Me.dtpDutyOut.Size = New System.Drawing.Size(100, 21)
        Me.dtpDutyOut.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Early OT"
        '
        'dtpEarlyOT
        '
        Me.dtpEarlyOT.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpEarlyOT.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEarlyOT.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEarlyOT.Format = My.MySettings.Default.dtpFormat
        Me.dtpEarlyOT.Location = New System.Drawing.Point(90, 78)
        Me.dtpEarlyOT.Name = "dtpEarlyOT"
        Me.dtpEarlyOT.ShowCheckBox = True
        Me.dtpEarlyOT.ShowUpDown = True
        Me.dtpEarlyOT.Size = New System.Drawing.Size(100, 21)
        Me.dtpEarlyOT.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(200, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Late"
        '
        'dtpLate
        '
        Me.dtpLate.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpLate.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpLate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpLate.Format = My.MySettings.Default.dtpFormat
        Me.dtpLate.Location = New System.Drawing.Point(235, 78)
        Me.dtpLate.Name = "dtpLate"
        Me.dtpLate.ShowCheckBox = True
        Me.dtpLate.ShowUpDown = True
        Me.dtpLate.Size = New System.Drawing.Size(100, 21)
        Me.dtpLate.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(345, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Early Out"
        '
        'dtpEarlyOut
        '
        Me.dtpEarlyOut.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpEarlyOut.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEarlyOut.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEarlyOut.Format = My.MySettings.Default.dtpFormat
        Me.dtpEarlyOut.Location = New System.Drawing.Point(405, 78)
        Me.dtpEarlyOut.Name = "dtpEarlyOut"
        Me.dtpEarlyOut.ShowCheckBox = True
        Me.dtpEarlyOut.ShowUpDown = True
        Me.dtpEarlyOut.Size = New System.Drawing.Size(100, 21)
        Me.dtpEarlyOut.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(515, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "OT Start"
        '
        'dtpOTStart
        '
        Me.dtpOTStart.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpOTStart.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpOTStart.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpOTStart.Format = My.MySettings.Default.dtpFormat
        Me.dtpOTStart.Location = New System.Drawing.Point(575, 78)
        Me.dtpOTStart.Name = "dtpOTStart"
        Me.dtpOTStart.ShowCheckBox = True
        Me.dtpOTStart.ShowUpDown = True
        Me.dtpOTStart.Size = New System.Drawing.Size(100, 21)
        Me.dtpOTStart.TabIndex = 15
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabBreakTime)
        Me.TabControl1.Controls.Add(Me.tabFormula)
        Me.TabControl1.Controls.Add(Me.tabSummary)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(303, 185)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(597, 365)
        Me.TabControl1.TabIndex = 4
        '
        'tabBreakTime
        '
        Me.tabBreakTime.Controls.Add(Me.dgBreakTime)
        Me.tabBreakTime.Controls.Add(Me.pnlBreakButtons)
        Me.tabBreakTime.Location = New System.Drawing.Point(4, 22)
        Me.tabBreakTime.Name = "tabBreakTime"
        Me.tabBreakTime.Size = New System.Drawing.Size(589, 339)
        Me.tabBreakTime.TabIndex = 0
        Me.tabBreakTime.Text = "Break Time"
        Me.tabBreakTime.UseVisualStyleBackColor = True
        '
        'dgBreakTime
        '
        Me.dgBreakTime.AllowUserToAddRows = False
        Me.dgBreakTime.AllowUserToDeleteRows = False
        Me.dgBreakTime.AllowUserToResizeRows = False
        Me.dgBreakTime.BackgroundColor = System.Drawing.Color.White
        Me.dgBreakTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBreakTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgBreakTime.Location = New System.Drawing.Point(0, 32)
        Me.dgBreakTime.MultiSelect = False
        Me.dgBreakTime.Name = "dgBreakTime"
        Me.dgBreakTime.ReadOnly = True
        Me.dgBreakTime.RowHeadersVisible = False
        Me.dgBreakTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBreakTime.Size = New System.Drawing.Size(589, 307)
        Me.dgBreakTime.TabIndex = 1
        '
        'pnlBreakButtons
        '
        Me.pnlBreakButtons.Controls.Add(Me.btnAddBreak)
        Me.pnlBreakButtons.Controls.Add(Me.btnEditBreak)
        Me.pnlBreakButtons.Controls.Add(Me.btnRemoveBreak)
        Me.pnlBreakButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBreakButtons.Location = New System.Drawing.Point(0, 0)
        Me.pnlBreakButtons.Name = "pnlBreakButtons"
        Me.pnlBreakButtons.Size = New System.Drawing.Size(589, 32)
        Me.pnlBreakButtons.TabIndex = 0
        '
        'btnAddBreak
        '
        Me.btnAddBreak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddBreak.Location = New System.Drawing.Point(4, 4)
        Me.btnAddBreak.Name = "btnAddBreak"
        Me.btnAddBreak.Size = New System.Drawing.Size(75, 23)
        Me.btnAddBreak.TabIndex = 0
        Me.btnAddBreak.Text = "Add"
        Me.btnAddBreak.UseVisualStyleBackColor = True
        '
        'btnEditBreak
        '
        Me.btnEditBreak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditBreak.Location = New System.Drawing.Point(85, 4)
        Me.btnEditBreak.Name = "btnEditBreak"
        Me.btnEditBreak.Size = New System.Drawing.Size(75, 23)
        Me.btnEditBreak.TabIndex = 1
        Me.btnEditBreak.Text = "Edit"
        Me.btnEditBreak.UseVisualStyleBackColor = True
        '
        'btnRemoveBreak
        '
        Me.btnRemoveBreak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveBreak.Location = New System.Drawing.Point(166, 4)
        Me.btnRemoveBreak.Name = "btnRemoveBreak"
        Me.btnRemoveBreak.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveBreak.TabIndex = 2
        Me.btnRemoveBreak.Text = "Remove"
        Me.btnRemoveBreak.UseVisualStyleBackColor = True
        '
        'tabFormula
        '
        Me.tabFormula.Controls.Add(Me.dgFormula)
        Me.tabFormula.Location = New System.Drawing.Point(4, 22)
        Me.tabFormula.Name = "tabFormula"
        Me.tabFormula.Size = New System.Drawing.Size(589, 339)
        Me.tabFormula.TabIndex = 1
        Me.tabFormula.Text = "Formula"
        Me.tabFormula.UseVisualStyleBackColor = True
        '
        'dgFormula
        '
        Me.dgFormula.AllowUserToResizeRows = False
        Me.dgFormula.BackgroundColor = System.Drawing.Color.White
        Me.dgFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFormula.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgFormula.Location = New System.Drawing.Point(0, 0)
        Me.dgFormula.Name = "dgFormula"
        Me.dgFormula.Size = New System.Drawing.Size(589, 339)
        Me.dgFormula.TabIndex = 0
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me.dgFormulaSummary)
        Me.tabSummary.Controls.Add(Me.dgShiftSummary)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(589, 339)
        Me.tabSummary.TabIndex = 2
        Me.tabSummary.Text = "Summary"
        Me.tabSummary.UseVisualStyleBackColor = True
        '
        'dgFormulaSummary
        '
        Me.dgFormulaSummary.AllowUserToAddRows = False
        Me.dgFormulaSummary.AllowUserToDeleteRows = False
        Me.dgFormulaSummary.BackgroundColor = System.Drawing.Color.White
        Me.dgFormulaSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFormulaSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgFormulaSummary.Location = New System.Drawing.Point(0, 70)
        Me.dgFormulaSummary.Name = "dgFormulaSummary"
        Me.dgFormulaSummary.ReadOnly = True
        Me.dgFormulaSummary.RowHeadersVisible = False
        Me.dgFormulaSummary.Size = New System.Drawing.Size(589, 269)
        Me.dgFormulaSummary.TabIndex = 1
        '
        'dgShiftSummary
        '
        Me.dgShiftSummary.AllowUserToAddRows = False
        Me.dgShiftSummary.AllowUserToDeleteRows = False
        Me.dgShiftSummary.BackgroundColor = System.Drawing.Color.White
        Me.dgShiftSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgShiftSummary.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgShiftSummary.Location = New System.Drawing.Point(0, 0)
        Me.dgShiftSummary.Name = "dgShiftSummary"
        Me.dgShiftSummary.ReadOnly = True
        Me.dgShiftSummary.RowHeadersVisible = False
        Me.dgShiftSummary.Size = New System.Drawing.Size(589, 70)
        Me.dgShiftSummary.TabIndex = 0
        '
        'frm_TA_ShiftPolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(900, 550)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grdShift)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frm_TA_ShiftPolicy"
        Me.Text = "Shift Policy"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabBreakTime.ResumeLayout(False)
        CType(Me.dgBreakTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBreakButtons.ResumeLayout(False)
        Me.tabFormula.ResumeLayout(False)
        CType(Me.dgFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSummary.ResumeLayout(False)
        CType(Me.dgFormulaSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgShiftSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdShift As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtShortCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDutyIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDutyOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpEarlyOT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpLate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpEarlyOut As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpOTStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabBreakTime As System.Windows.Forms.TabPage
    Friend WithEvents dgBreakTime As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBreakButtons As System.Windows.Forms.Panel
    Friend WithEvents btnAddBreak As System.Windows.Forms.Button
    Friend WithEvents btnEditBreak As System.Windows.Forms.Button
    Friend WithEvents btnRemoveBreak As System.Windows.Forms.Button
    Friend WithEvents tabFormula As System.Windows.Forms.TabPage
    Friend WithEvents dgFormula As System.Windows.Forms.DataGridView
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgFormulaSummary As System.Windows.Forms.DataGridView
    Friend WithEvents dgShiftSummary As System.Windows.Forms.DataGridView

End Class
