<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_EmployeeAutoShift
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdAutoShift = New System.Windows.Forms.DataGridView
        Me.ctxShiftFill = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ApplyThisRowDataToAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyThisColumnDataToAllEmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tspMenu = New System.Windows.Forms.ToolStrip
        Me.btnView = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdAutoShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxShiftFill.SuspendLayout()
        Me.tspMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvLocation
        '
        Me.tvLocation.LineColor = System.Drawing.Color.Black
        Me.tvLocation.Location = New System.Drawing.Point(8, 0)
        '
        'grdAutoShift
        '
        Me.grdAutoShift.AllowUserToAddRows = False
        Me.grdAutoShift.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.grdAutoShift.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdAutoShift.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAutoShift.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdAutoShift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAutoShift.ContextMenuStrip = Me.ctxShiftFill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAutoShift.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdAutoShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAutoShift.Location = New System.Drawing.Point(191, 55)
        Me.grdAutoShift.MultiSelect = False
        Me.grdAutoShift.Name = "grdAutoShift"
        Me.grdAutoShift.RowHeadersVisible = False
        Me.grdAutoShift.Size = New System.Drawing.Size(829, 613)
        Me.grdAutoShift.TabIndex = 30
        '
        'ctxShiftFill
        '
        Me.ctxShiftFill.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxShiftFill.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplyThisRowDataToAllEmployeesToolStripMenuItem, Me.ApplyThisColumnDataToAllEmployeesToolStripMenuItem})
        Me.ctxShiftFill.Name = "ctxShiftFill"
        Me.ctxShiftFill.Size = New System.Drawing.Size(278, 48)
        '
        'ApplyThisRowDataToAllEmployeesToolStripMenuItem
        '
        Me.ApplyThisRowDataToAllEmployeesToolStripMenuItem.Name = "ApplyThisRowDataToAllEmployeesToolStripMenuItem"
        Me.ApplyThisRowDataToAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ApplyThisRowDataToAllEmployeesToolStripMenuItem.Text = "Apply this row data to all Employees."
        '
        'ApplyThisColumnDataToAllEmployeesToolStripMenuItem
        '
        Me.ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Name = "ApplyThisColumnDataToAllEmployeesToolStripMenuItem"
        Me.ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Text = "Apply this column data to all Employees."
        '
        'tspMenu
        '
        Me.tspMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tspMenu.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.tspMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnView, Me.ToolStripSeparator2, Me.btnSave, Me.ToolStripSeparator1, Me.btnClose})
        Me.tspMenu.Location = New System.Drawing.Point(191, 0)
        Me.tspMenu.Name = "tspMenu"
        Me.tspMenu.Size = New System.Drawing.Size(829, 55)
        Me.tspMenu.TabIndex = 29
        Me.tspMenu.Text = "ToolStrip1"
        '
        'btnView
        '
        Me.btnView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnView.Image = My.Resources.Resources.Search
        Me.btnView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(52, 52)
        Me.btnView.Text = "View"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(52, 52)
        Me.btnSave.Text = "Save Ctrl+N"
        Me.btnSave.ToolTipText = "Save Ctrl+S"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnClose
        '
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = My.Resources.Resources.Exit1
        Me.btnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(52, 52)
        Me.btnClose.Text = "Close"
        '
        'frm_TA_EmployeeAutoShift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(1020, 668)
        Me.Controls.Add(Me.grdAutoShift)
        Me.Controls.Add(Me.tspMenu)
        Me.MaximizeBox = False
        Me.Name = "frm_TA_EmployeeAutoShift"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auto Shift Assignment"
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.tspMenu, 0)
        Me.Controls.SetChildIndex(Me.grdAutoShift, 0)
        CType(Me.grdAutoShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxShiftFill.ResumeLayout(False)
        Me.tspMenu.ResumeLayout(False)
        Me.tspMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdAutoShift As System.Windows.Forms.DataGridView
    Friend WithEvents tspMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents btnView As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctxShiftFill As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ApplyThisRowDataToAllEmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyThisColumnDataToAllEmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
