<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_LeavePolicyGroup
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TA_LeavePolicyGroup))
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdview = New System.Windows.Forms.DataGridView
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label7 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.btnExit = New System.Windows.Forms.ToolStripButton
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.grdLeavePolicyGroup = New System.Windows.Forms.DataGridView
        Me.colAvailable = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colLeaveType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMaxDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPeriod = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colCarry = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colLeaveID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkAddLeave = New System.Windows.Forms.LinkLabel
        Me.chkDefault = New System.Windows.Forms.CheckBox
        Me.btnDefaultPolicy2 = New System.Windows.Forms.Button
        Me.btnDefaultPolicy = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        CType(Me.grdview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdLeavePolicyGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdview
        '
        Me.grdview.AllowUserToAddRows = False
        Me.grdview.AllowUserToDeleteRows = False
        Me.grdview.AllowUserToResizeColumns = False
        Me.grdview.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.grdview.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdview.BackgroundColor = System.Drawing.Color.White
        Me.grdview.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdview.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdview.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdview.Dock = System.Windows.Forms.DockStyle.Left
        Me.grdview.Location = New System.Drawing.Point(0, 0)
        Me.grdview.MultiSelect = False
        Me.grdview.Name = "grdview"
        Me.grdview.RowHeadersVisible = False
        Me.grdview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdview.Size = New System.Drawing.Size(186, 492)
        Me.grdview.TabIndex = 33
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(74, 72)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(163, 20)
        Me.txtDescription.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Description :"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "action_go.gif")
        Me.ImageList1.Images.SetKeyName(1, "action_save.gif")
        Me.ImageList1.Images.SetKeyName(2, "action_stop.gif")
        Me.ImageList1.Images.SetKeyName(3, "Background_Off_White.png")
        Me.ImageList1.Images.SetKeyName(4, "calendar.gif")
        Me.ImageList1.Images.SetKeyName(5, "cust_list.gif")
        Me.ImageList1.Images.SetKeyName(6, "icon_accept.gif")
        Me.ImageList1.Images.SetKeyName(7, "icon_clock.gif")
        Me.ImageList1.Images.SetKeyName(8, "icon_info.gif")
        Me.ImageList1.Images.SetKeyName(9, "page.gif")
        Me.ImageList1.Images.SetKeyName(10, "page_extension.gif")
        Me.ImageList1.Images.SetKeyName(11, "page_find.gif")
        Me.ImageList1.Images.SetKeyName(12, "page_key.gif")
        Me.ImageList1.Images.SetKeyName(13, "page_user.gif")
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
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.ToolStripSeparator2, Me.btnSave, Me.ToolStripSeparator3, Me.btnDelete, Me.ToolStripSeparator4, Me.btnExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(577, 55)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'grdLeavePolicyGroup
        '
        Me.grdLeavePolicyGroup.AllowUserToAddRows = False
        Me.grdLeavePolicyGroup.AllowUserToDeleteRows = False
        Me.grdLeavePolicyGroup.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.grdLeavePolicyGroup.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.grdLeavePolicyGroup.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdLeavePolicyGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdLeavePolicyGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLeavePolicyGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAvailable, Me.colLeaveType, Me.colMaxDay, Me.colPeriod, Me.colCarry, Me.colLeaveID})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdLeavePolicyGroup.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdLeavePolicyGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLeavePolicyGroup.Location = New System.Drawing.Point(0, 0)
        Me.grdLeavePolicyGroup.Name = "grdLeavePolicyGroup"
        Me.grdLeavePolicyGroup.RowHeadersVisible = False
        Me.grdLeavePolicyGroup.Size = New System.Drawing.Size(577, 375)
        Me.grdLeavePolicyGroup.TabIndex = 34
        '
        'colAvailable
        '
        Me.colAvailable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colAvailable.HeaderText = "Available"
        Me.colAvailable.Name = "colAvailable"
        Me.colAvailable.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAvailable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colAvailable.Width = 70
        '
        'colLeaveType
        '
        Me.colLeaveType.HeaderText = "Leave Type"
        Me.colLeaveType.Name = "colLeaveType"
        Me.colLeaveType.Width = 150
        '
        'colMaxDay
        '
        Me.colMaxDay.HeaderText = "Max Days"
        Me.colMaxDay.Name = "colMaxDay"
        Me.colMaxDay.Width = 80
        '
        'colPeriod
        '
        Me.colPeriod.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.colPeriod.HeaderText = "Period"
        Me.colPeriod.Items.AddRange(New Object() {"Per Year", "Per Month", "Per 2 Months", "Per 3 Months", "Per 4 Months", "Per 5 Months"})
        Me.colPeriod.Name = "colPeriod"
        '
        'colCarry
        '
        Me.colCarry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colCarry.HeaderText = "Carry"
        Me.colCarry.Name = "colCarry"
        Me.colCarry.Width = 50
        '
        'colLeaveID
        '
        Me.colLeaveID.HeaderText = "LeaveID"
        Me.colLeaveID.Name = "colLeaveID"
        Me.colLeaveID.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(186, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 492)
        Me.Splitter1.TabIndex = 47
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lnkAddLeave)
        Me.Panel1.Controls.Add(Me.chkDefault)
        Me.Panel1.Controls.Add(Me.btnDefaultPolicy2)
        Me.Panel1.Controls.Add(Me.btnDefaultPolicy)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(577, 117)
        Me.Panel1.TabIndex = 48
        '
        'lnkAddLeave
        '
        Me.lnkAddLeave.AutoSize = True
        Me.lnkAddLeave.Location = New System.Drawing.Point(17, 102)
        Me.lnkAddLeave.Name = "lnkAddLeave"
        Me.lnkAddLeave.Size = New System.Drawing.Size(111, 13)
        Me.lnkAddLeave.TabIndex = 121
        Me.lnkAddLeave.TabStop = True
        Me.lnkAddLeave.Text = "Add New Leave Type"
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Location = New System.Drawing.Point(277, 74)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(174, 17)
        Me.chkDefault.TabIndex = 120
        Me.chkDefault.Text = "Current Policy As Default Policy"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'btnDefaultPolicy2
        '
        Me.btnDefaultPolicy2.Location = New System.Drawing.Point(514, 91)
        Me.btnDefaultPolicy2.Name = "btnDefaultPolicy2"
        Me.btnDefaultPolicy2.Size = New System.Drawing.Size(36, 23)
        Me.btnDefaultPolicy2.TabIndex = 119
        Me.btnDefaultPolicy2.Text = "OK"
        Me.btnDefaultPolicy2.UseVisualStyleBackColor = True
        Me.btnDefaultPolicy2.Visible = False
        '
        'btnDefaultPolicy
        '
        Me.btnDefaultPolicy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefaultPolicy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaultPolicy.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDefaultPolicy.Location = New System.Drawing.Point(277, 91)
        Me.btnDefaultPolicy.Name = "btnDefaultPolicy"
        Me.btnDefaultPolicy.Size = New System.Drawing.Size(229, 23)
        Me.btnDefaultPolicy.TabIndex = 118
        Me.btnDefaultPolicy.Text = "Make Current Policy As Default Policy"
        Me.btnDefaultPolicy.UseVisualStyleBackColor = True
        Me.btnDefaultPolicy.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(189, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(577, 492)
        Me.Panel2.TabIndex = 49
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.grdLeavePolicyGroup)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 117)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(577, 375)
        Me.Panel3.TabIndex = 50
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(577, 117)
        Me.Panel4.TabIndex = 49
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ToolStrip1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(577, 57)
        Me.Panel5.TabIndex = 0
        '
        'frm_TA_LeavePolicyGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(766, 492)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grdview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_TA_LeavePolicyGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leave Policy"
        CType(Me.grdview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdLeavePolicyGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdview As System.Windows.Forms.DataGridView
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents grdLeavePolicyGroup As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents colPer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDefaultPolicy As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colAvailable As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLeaveType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPeriod As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colCarry As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLeaveID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnDefaultPolicy2 As System.Windows.Forms.Button
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents lnkAddLeave As System.Windows.Forms.LinkLabel
End Class
