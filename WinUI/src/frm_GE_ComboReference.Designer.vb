<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GE_ComboReference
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GE_ComboReference))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.txtReference = New System.Windows.Forms.ToolStripTextBox
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.panelDetails = New System.Windows.Forms.Panel
        Me.labelDescriptionDesc = New System.Windows.Forms.Label
        Me.pictureBoxPanel = New System.Windows.Forms.PictureBox
        Me.lstReference = New System.Windows.Forms.ListBox
        Me.pnlLocation = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.tvLocation = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.panelDetails.SuspendLayout()
        CType(Me.pictureBoxPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtReference, Me.btnNew, Me.ToolStripSeparator3, Me.btnSave, Me.ToolStripSeparator2, Me.btnDelete, Me.ToolStripSeparator1, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(400, 55)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(150, 55)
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
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(52, 52)
        Me.btnSave.Text = "Add"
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
        'panelDetails
        '
        Me.panelDetails.Controls.Add(Me.labelDescriptionDesc)
        Me.panelDetails.Controls.Add(Me.pictureBoxPanel)
        Me.panelDetails.Location = New System.Drawing.Point(12, 324)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(283, 28)
        Me.panelDetails.TabIndex = 4
        '
        'labelDescriptionDesc
        '
        Me.labelDescriptionDesc.BackColor = System.Drawing.Color.Transparent
        Me.labelDescriptionDesc.ForeColor = System.Drawing.Color.Black
        Me.labelDescriptionDesc.Location = New System.Drawing.Point(0, 5)
        Me.labelDescriptionDesc.Name = "labelDescriptionDesc"
        Me.labelDescriptionDesc.Size = New System.Drawing.Size(108, 15)
        Me.labelDescriptionDesc.TabIndex = 81
        Me.labelDescriptionDesc.Text = "Description:"
        '
        'pictureBoxPanel
        '
        Me.pictureBoxPanel.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPanel.Location = New System.Drawing.Point(3, 3)
        Me.pictureBoxPanel.Name = "pictureBoxPanel"
        Me.pictureBoxPanel.Size = New System.Drawing.Size(17, 17)
        Me.pictureBoxPanel.TabIndex = 7
        Me.pictureBoxPanel.TabStop = False
        '
        'lstReference
        '
        Me.lstReference.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstReference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstReference.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstReference.FormattingEnabled = True
        Me.lstReference.ItemHeight = 16
        Me.lstReference.Items.AddRange(New Object() {"Myanmar", "Singapore"})
        Me.lstReference.Location = New System.Drawing.Point(12, 59)
        Me.lstReference.Name = "lstReference"
        Me.lstReference.Size = New System.Drawing.Size(376, 258)
        Me.lstReference.TabIndex = 5
        '
        'pnlLocation
        '
        Me.pnlLocation.Controls.Add(Me.cmdCancel)
        Me.pnlLocation.Controls.Add(Me.cmdOK)
        Me.pnlLocation.Controls.Add(Me.tvLocation)
        Me.pnlLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocation.Location = New System.Drawing.Point(0, 55)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Size = New System.Drawing.Size(400, 360)
        Me.pnlLocation.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Location = New System.Drawing.Point(237, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(63, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOK.Location = New System.Drawing.Point(169, 316)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(63, 23)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'tvLocation
        '
        Me.tvLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tvLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.tvLocation.ImageIndex = 0
        Me.tvLocation.ImageList = Me.ImageList1
        Me.tvLocation.Location = New System.Drawing.Point(0, 0)
        Me.tvLocation.Name = "tvLocation"
        Me.tvLocation.SelectedImageIndex = 1
        Me.tvLocation.Size = New System.Drawing.Size(400, 263)
        Me.tvLocation.TabIndex = 7
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "action_go.gif")
        Me.ImageList1.Images.SetKeyName(1, "action_go-red.gif")
        '
        'frm_GE_ComboReference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(400, 372)
        Me.Controls.Add(Me.pnlLocation)
        Me.Controls.Add(Me.lstReference)
        Me.Controls.Add(Me.panelDetails)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_GE_ComboReference"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reference Setup"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelDetails.ResumeLayout(False)
        CType(Me.pictureBoxPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLocation.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Private WithEvents panelDetails As System.Windows.Forms.Panel
    Private WithEvents labelDescriptionDesc As System.Windows.Forms.Label
    Private WithEvents pictureBoxPanel As System.Windows.Forms.PictureBox
    Friend WithEvents lstReference As System.Windows.Forms.ListBox
    Friend WithEvents txtReference As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents pnlLocation As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tvLocation As System.Windows.Forms.TreeView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
