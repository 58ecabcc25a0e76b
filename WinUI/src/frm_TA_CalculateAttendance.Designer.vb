<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_CalculateAttendance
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tspCalculate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspCancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspClose = New System.Windows.Forms.ToolStripButton
        Me.grdEmployee = New System.Windows.Forms.DataGridView
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(191, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(837, 125)
        Me.Panel2.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtpFromDate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtpToDate)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.lblProgress)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(837, 68)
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
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 38)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(324, 18)
        Me.ProgressBar1.TabIndex = 4
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(355, 41)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(0, 13)
        Me.lblProgress.TabIndex = 5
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspCalculate, Me.ToolStripSeparator1, Me.tspCancel, Me.ToolStripSeparator2, Me.tspClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(837, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Double-click an employee to see the calculated attendance."
        '
        'tspCalculate
        '
        Me.tspCalculate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCalculate.Image = My.Resources.Resources.Refresh
        Me.tspCalculate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCalculate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCalculate.Name = "tspCalculate"
        Me.tspCalculate.Size = New System.Drawing.Size(52, 52)
        Me.tspCalculate.Text = "Calculate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'tspCancel
        '
        Me.tspCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCancel.Enabled = False
        Me.tspCancel.Image = My.Resources.Resources.action_stop
        Me.tspCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancel.Name = "tspCancel"
        Me.tspCancel.Size = New System.Drawing.Size(52, 52)
        Me.tspCancel.Text = "Cancel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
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
        'grdEmployee
        '
        Me.grdEmployee.AllowUserToAddRows = False
        Me.grdEmployee.AllowUserToDeleteRows = False
        Me.grdEmployee.AllowUserToResizeRows = False
        Me.grdEmployee.BackgroundColor = System.Drawing.Color.White
        Me.grdEmployee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEmployee.Location = New System.Drawing.Point(191, 125)
        Me.grdEmployee.MultiSelect = False
        Me.grdEmployee.Name = "grdEmployee"
        Me.grdEmployee.ReadOnly = True
        Me.grdEmployee.RowHeadersVisible = False
        Me.grdEmployee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEmployee.Size = New System.Drawing.Size(837, 384)
        Me.grdEmployee.TabIndex = 40
        '
        'frm_TA_CalculateAttendance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(1028, 509)
        Me.Controls.Add(Me.grdEmployee)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frm_TA_CalculateAttendance"
        Me.Text = "Attendance Calculation"
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.grdEmployee, 0)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCalculate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdEmployee As System.Windows.Forms.DataGridView

End Class
