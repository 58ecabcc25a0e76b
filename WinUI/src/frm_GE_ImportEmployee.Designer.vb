<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GE_ImportEmployee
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GE_ImportEmployee))
        Me.grdEmployee = New System.Windows.Forms.DataGridView
        Me.ctxCopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tspCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tspPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tspOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspValidate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspClose = New System.Windows.Forms.ToolStripButton
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxCopyPaste.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdEmployee
        '
        Me.grdEmployee.AllowUserToOrderColumns = True
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.grdEmployee.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdEmployee.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEmployee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdEmployee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEmployee.ContextMenuStrip = Me.ctxCopyPaste
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEmployee.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEmployee.Location = New System.Drawing.Point(0, 55)
        Me.grdEmployee.Name = "grdEmployee"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEmployee.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.grdEmployee.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.grdEmployee.Size = New System.Drawing.Size(769, 427)
        Me.grdEmployee.TabIndex = 1
        '
        'ctxCopyPaste
        '
        Me.ctxCopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspCopy, Me.tspPaste})
        Me.ctxCopyPaste.Name = "ContextMenuStrip1"
        Me.ctxCopyPaste.Size = New System.Drawing.Size(113, 48)
        '
        'tspCopy
        '
        Me.tspCopy.Name = "tspCopy"
        Me.tspCopy.Size = New System.Drawing.Size(112, 22)
        Me.tspCopy.Text = "Copy"
        '
        'tspPaste
        '
        Me.tspPaste.Name = "tspPaste"
        Me.tspPaste.Size = New System.Drawing.Size(112, 22)
        Me.tspPaste.Text = "Paste"
        '
        'ofdExcel
        '
        Me.ofdExcel.FileName = "OpenFileDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOpen, Me.ToolStripSeparator1, Me.tspSave, Me.ToolStripSeparator2, Me.tspValidate, Me.ToolStripSeparator3, Me.tspClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(769, 55)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tspOpen
        '
        Me.tspOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOpen.Image = My.Resources.Resources.Search
        Me.tspOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOpen.Name = "tspOpen"
        Me.tspOpen.Size = New System.Drawing.Size(52, 52)
        Me.tspOpen.Text = "Open"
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
        Me.tspSave.Text = "Import"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'tspValidate
        '
        Me.tspValidate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspValidate.Image = CType(resources.GetObject("tspValidate.Image"), System.Drawing.Image)
        Me.tspValidate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspValidate.Name = "tspValidate"
        Me.tspValidate.Size = New System.Drawing.Size(75, 52)
        Me.tspValidate.Text = "Validate Data"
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
        'frm_GE_ImportEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(769, 482)
        Me.Controls.Add(Me.grdEmployee)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_GE_ImportEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Employee From Excel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxCopyPaste.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdEmployee As System.Windows.Forms.DataGridView
    Friend WithEvents ofdExcel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctxCopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tspCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspValidate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
