<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_ManualAttandance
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
        Me.rdoByShift = New System.Windows.Forms.RadioButton
        Me.rdoWithoutShift = New System.Windows.Forms.RadioButton
        Me.rdoAllLog = New System.Windows.Forms.RadioButton
        Me.chkIncludeInactive = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tspView = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspClose = New System.Windows.Forms.ToolStripButton
        Me.grdLog = New System.Windows.Forms.DataGridView
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdLog, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.rdoByShift)
        Me.Panel1.Controls.Add(Me.rdoWithoutShift)
        Me.Panel1.Controls.Add(Me.rdoAllLog)
        Me.Panel1.Controls.Add(Me.chkIncludeInactive)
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
        'rdoByShift
        '
        Me.rdoByShift.AutoSize = True
        Me.rdoByShift.Checked = True
        Me.rdoByShift.Location = New System.Drawing.Point(23, 40)
        Me.rdoByShift.Name = "rdoByShift"
        Me.rdoByShift.Size = New System.Drawing.Size(63, 17)
        Me.rdoByShift.TabIndex = 4
        Me.rdoByShift.TabStop = True
        Me.rdoByShift.Text = "By Shift"
        Me.rdoByShift.UseVisualStyleBackColor = True
        '
        'rdoWithoutShift
        '
        Me.rdoWithoutShift.AutoSize = True
        Me.rdoWithoutShift.Location = New System.Drawing.Point(110, 40)
        Me.rdoWithoutShift.Name = "rdoWithoutShift"
        Me.rdoWithoutShift.Size = New System.Drawing.Size(86, 17)
        Me.rdoWithoutShift.TabIndex = 5
        Me.rdoWithoutShift.Text = "Without Shift"
        Me.rdoWithoutShift.UseVisualStyleBackColor = True
        '
        'rdoAllLog
        '
        Me.rdoAllLog.AutoSize = True
        Me.rdoAllLog.Location = New System.Drawing.Point(220, 40)
        Me.rdoAllLog.Name = "rdoAllLog"
        Me.rdoAllLog.Size = New System.Drawing.Size(58, 17)
        Me.rdoAllLog.TabIndex = 6
        Me.rdoAllLog.Text = "All Log"
        Me.rdoAllLog.UseVisualStyleBackColor = True
        '
        'chkIncludeInactive
        '
        Me.chkIncludeInactive.AutoSize = True
        Me.chkIncludeInactive.Location = New System.Drawing.Point(310, 41)
        Me.chkIncludeInactive.Name = "chkIncludeInactive"
        Me.chkIncludeInactive.Size = New System.Drawing.Size(103, 17)
        Me.chkIncludeInactive.TabIndex = 7
        Me.chkIncludeInactive.Text = "Include Inactive"
        Me.chkIncludeInactive.UseVisualStyleBackColor = True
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspView, Me.ToolStripSeparator1, Me.tspAdd, Me.ToolStripSeparator2, Me.tspDelete, Me.ToolStripSeparator3, Me.tspSave, Me.ToolStripSeparator4, Me.tspClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(837, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Right click to choose column name."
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
        'tspAdd
        '
        Me.tspAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAdd.Image = My.Resources.Resources.New1
        Me.tspAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAdd.Name = "tspAdd"
        Me.tspAdd.Size = New System.Drawing.Size(52, 52)
        Me.tspAdd.Text = "Add Press Time"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'tspDelete
        '
        Me.tspDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspDelete.Image = My.Resources.Resources.Delete
        Me.tspDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspDelete.Name = "tspDelete"
        Me.tspDelete.Size = New System.Drawing.Size(52, 52)
        Me.tspDelete.Text = "Delete Press Time"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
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
        'grdLog
        '
        Me.grdLog.AllowUserToAddRows = False
        Me.grdLog.AllowUserToDeleteRows = False
        Me.grdLog.AllowUserToResizeRows = False
        Me.grdLog.AutoGenerateColumns = False
        Me.grdLog.BackgroundColor = System.Drawing.Color.White
        Me.grdLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLog.Location = New System.Drawing.Point(191, 125)
        Me.grdLog.MultiSelect = False
        Me.grdLog.Name = "grdLog"
        Me.grdLog.RowHeadersWidth = 20
        Me.grdLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdLog.Size = New System.Drawing.Size(837, 384)
        Me.grdLog.TabIndex = 40
        '
        'frm_TA_ManualAttandance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(1028, 509)
        Me.Controls.Add(Me.grdLog)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Name = "frm_TA_ManualAttandance"
        Me.Text = "Attendance Editor"
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.grdLog, 0)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdoByShift As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWithoutShift As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllLog As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeInactive As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tspView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdLog As System.Windows.Forms.DataGridView

End Class
