<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_DutyRoster
    Inherits WinUI.frm_GE_BaseEmployeeTreeView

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
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tspShiftPen = New System.Windows.Forms.ToolStripButton
        Me.tspShift = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspFullDayOff = New System.Windows.Forms.ToolStripButton
        Me.tspHalfDayOff = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tspLeavePen = New System.Windows.Forms.ToolStripButton
        Me.tspLeave = New System.Windows.Forms.ToolStripComboBox
        Me.tspLeaveType = New System.Windows.Forms.ToolStripComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tspView = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspClose = New System.Windows.Forms.ToolStripButton
        Me.grdRoster = New System.Windows.Forms.DataGridView
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdRoster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tvLocation
        '
        Me.tvLocation.LineColor = System.Drawing.Color.Black
        Me.tvLocation.Location = New System.Drawing.Point(8, 0)
        Me.tvLocation.Size = New System.Drawing.Size(183, 509)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(191, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(837, 120)
        Me.Panel2.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtpFromDate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtpToDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(837, 38)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From :"
        '
        'dtpFromDate
        '
        Me.dtpFromDate.CustomFormat = My.MySettings.Default.dtpCustomFormat
        Me.dtpFromDate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpFromDate.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpFromDate.Format = My.MySettings.Default.dtpFormat
        Me.dtpFromDate.Location = New System.Drawing.Point(64, 8)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(115, 21)
        Me.dtpFromDate.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "To :"
        '
        'dtpToDate
        '
        Me.dtpToDate.CustomFormat = My.MySettings.Default.dtpCustomFormat
        Me.dtpToDate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpToDate.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpToDate.Format = My.MySettings.Default.dtpFormat
        Me.dtpToDate.Location = New System.Drawing.Point(232, 8)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(115, 21)
        Me.dtpToDate.TabIndex = 3
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspShiftPen, Me.tspShift, Me.ToolStripSeparator4, Me.tspFullDayOff, Me.tspHalfDayOff, Me.ToolStripSeparator5, Me.tspLeavePen, Me.tspLeave, Me.tspLeaveType})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 95)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(837, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "Choose a pen, then click a day, an employee or a date."
        '
        'tspShiftPen
        '
        Me.tspShiftPen.CheckOnClick = True
        Me.tspShiftPen.Image = My.Resources.Resources.ShiftArrow
        Me.tspShiftPen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspShiftPen.Name = "tspShiftPen"
        Me.tspShiftPen.Size = New System.Drawing.Size(50, 22)
        Me.tspShiftPen.Text = "Shift"
        Me.tspShiftPen.ToolTipText = "Set the shift of the days clicked"
        '
        'tspShift
        '
        Me.tspShift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tspShift.Name = "tspShift"
        Me.tspShift.Size = New System.Drawing.Size(160, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tspFullDayOff
        '
        Me.tspFullDayOff.CheckOnClick = True
        Me.tspFullDayOff.Image = My.Resources.Resources.FullDayOff
        Me.tspFullDayOff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFullDayOff.Name = "tspFullDayOff"
        Me.tspFullDayOff.Size = New System.Drawing.Size(85, 22)
        Me.tspFullDayOff.Text = "Full Day Off"
        Me.tspFullDayOff.ToolTipText = "Make the days clicked full days off (click again to undo)"
        '
        'tspHalfDayOff
        '
        Me.tspHalfDayOff.CheckOnClick = True
        Me.tspHalfDayOff.Image = My.Resources.Resources.HalfDayOff
        Me.tspHalfDayOff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspHalfDayOff.Name = "tspHalfDayOff"
        Me.tspHalfDayOff.Size = New System.Drawing.Size(87, 22)
        Me.tspHalfDayOff.Text = "Half Day Off"
        Me.tspHalfDayOff.ToolTipText = "Make the days clicked half days off (click again to undo)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tspLeavePen
        '
        Me.tspLeavePen.CheckOnClick = True
        Me.tspLeavePen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspLeavePen.Name = "tspLeavePen"
        Me.tspLeavePen.Size = New System.Drawing.Size(40, 22)
        Me.tspLeavePen.Text = "Leave"
        Me.tspLeavePen.ToolTipText = "Set the leave of the days clicked"
        '
        'tspLeave
        '
        Me.tspLeave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tspLeave.Name = "tspLeave"
        Me.tspLeave.Size = New System.Drawing.Size(160, 25)
        '
        'tspLeaveType
        '
        Me.tspLeaveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tspLeaveType.Items.AddRange(New Object() {"Full", "1st Half", "2nd Half"})
        Me.tspLeaveType.Name = "tspLeaveType"
        Me.tspLeaveType.Size = New System.Drawing.Size(80, 25)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(837, 57)
        Me.Panel3.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspView, Me.ToolStripSeparator1, Me.tspSave, Me.ToolStripSeparator2, Me.tspReset, Me.ToolStripSeparator3, Me.tspClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(837, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tspView
        '
        Me.tspView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspView.Image = My.Resources.Resources.Search
        Me.tspView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspView.Name = "tspView"
        Me.tspView.Size = New System.Drawing.Size(52, 52)
        Me.tspView.Text = "View"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'tspSave
        '
        Me.tspSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSave.Image = My.Resources.Resources.Save
        Me.tspSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSave.Name = "tspSave"
        Me.tspSave.Size = New System.Drawing.Size(52, 52)
        Me.tspSave.Text = "Save"
        Me.tspSave.ToolTipText = "Save Ctrl+S"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'tspReset
        '
        Me.tspReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspReset.Image = My.Resources.Resources.Refresh
        Me.tspReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspReset.Name = "tspReset"
        Me.tspReset.Size = New System.Drawing.Size(52, 52)
        Me.tspReset.Text = "Reset"
        Me.tspReset.ToolTipText = "Reset to the employee policy"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'tspClose
        '
        Me.tspClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspClose.Image = My.Resources.Resources.Exit1
        Me.tspClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspClose.Name = "tspClose"
        Me.tspClose.Size = New System.Drawing.Size(52, 52)
        Me.tspClose.Text = "Close"
        '
        'grdRoster
        '
        Me.grdRoster.AllowUserToAddRows = False
        Me.grdRoster.AllowUserToDeleteRows = False
        Me.grdRoster.AllowUserToResizeRows = False
        Me.grdRoster.BackgroundColor = System.Drawing.Color.White
        Me.grdRoster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRoster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRoster.Location = New System.Drawing.Point(191, 120)
        Me.grdRoster.Name = "grdRoster"
        Me.grdRoster.ReadOnly = True
        Me.grdRoster.RowHeadersWidth = 20
        Me.grdRoster.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdRoster.Size = New System.Drawing.Size(837, 389)
        Me.grdRoster.TabIndex = 40
        '
        'frm_TA_DutyRoster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(1028, 509)
        Me.Controls.Add(Me.grdRoster)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Name = "frm_TA_DutyRoster"
        Me.Text = "Duty Roster"
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.grdRoster, 0)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdRoster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tspShiftPen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspShift As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFullDayOff As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspHalfDayOff As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspLeavePen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspLeave As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tspLeaveType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tspView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdRoster As System.Windows.Forms.DataGridView

End Class
