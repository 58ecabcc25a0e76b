<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GE_EmployeeSetup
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btndelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspImport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.panelDetails = New System.Windows.Forms.Panel
        Me.labelDescriptionDesc = New System.Windows.Forms.Label
        Me.pictureBoxPanel = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRename = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LLbRemove = New System.Windows.Forms.LinkLabel
        Me.LLbBrowse = New System.Windows.Forms.LinkLabel
        Me.pnlImage = New System.Windows.Forms.Panel
        Me.picStaff = New System.Windows.Forms.PictureBox
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkResign = New System.Windows.Forms.CheckBox
        Me.dtpDOR = New System.Windows.Forms.DateTimePicker
        Me.dtpEmpDate = New System.Windows.Forms.DateTimePicker
        Me.btnLocation = New System.Windows.Forms.Button
        Me.txtLocationName = New System.Windows.Forms.TextBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtEnrollNumber = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDesign = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkDesignation = New System.Windows.Forms.LinkLabel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grdCustomEmployeeField = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ttDepartment = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.panelDetails.SuspendLayout()
        CType(Me.pictureBoxPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenu.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlImage.SuspendLayout()
        CType(Me.picStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdCustomEmployeeField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tvLocation
        '
        Me.tvLocation.LineColor = System.Drawing.Color.Black
        Me.tvLocation.Location = New System.Drawing.Point(8, 0)
        Me.tvLocation.Size = New System.Drawing.Size(222, 547)
        Me.tvLocation.TabIndex = 0
        Me.tvLocation.Tag = "Testing"
        Me.ttDepartment.SetToolTip(Me.tvLocation, "You can add new department by right clicking on Company Node." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can rename and delete existin" & _
                "g department by right clicking on Department Node.")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = Global.WinUI.My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.ToolStripSeparator3, Me.btnSave, Me.ToolStripSeparator5, Me.btndelete, Me.ToolStripSeparator2, Me.tspImport, Me.ToolStripSeparator4, Me.tspPrint, Me.ToolStripSeparator1, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(571, 55)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.Image = Global.WinUI.My.Resources.Resources.[New1]
        Me.btnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(52, 52)
        Me.btnNew.Text = "New "
        Me.btnNew.ToolTipText = "New Ctrl+N"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = Global.WinUI.My.Resources.Resources.Save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(52, 52)
        Me.btnSave.Text = "Save "
        Me.btnSave.ToolTipText = "Save Ctrl+S"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 55)
        '
        'btndelete
        '
        Me.btndelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btndelete.Image = Global.WinUI.My.Resources.Resources.Delete
        Me.btndelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(52, 52)
        Me.btndelete.Text = "Delete "
        Me.btndelete.ToolTipText = "Delete Ctrl+D"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'tspImport
        '
        Me.tspImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspImport.Image = Global.WinUI.My.Resources.Resources.ImportFromExcel
        Me.tspImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspImport.Name = "tspImport"
        Me.tspImport.Size = New System.Drawing.Size(84, 52)
        Me.tspImport.Text = "Import From Excel"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'tspPrint
        '
        Me.tspPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrint.Image = Global.WinUI.My.Resources.Resources.Print
        Me.tspPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrint.Name = "tspPrint"
        Me.tspPrint.Size = New System.Drawing.Size(52, 52)
        Me.tspPrint.Text = "Print"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnClose
        '
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = Global.WinUI.My.Resources.Resources.Exit1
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
        Me.panelDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelDetails.Location = New System.Drawing.Point(0, 519)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(571, 28)
        Me.panelDetails.TabIndex = 13
        '
        'labelDescriptionDesc
        '
        Me.labelDescriptionDesc.BackColor = System.Drawing.Color.Transparent
        Me.labelDescriptionDesc.ForeColor = System.Drawing.Color.Black
        Me.labelDescriptionDesc.Location = New System.Drawing.Point(26, 5)
        Me.labelDescriptionDesc.Name = "labelDescriptionDesc"
        Me.labelDescriptionDesc.Size = New System.Drawing.Size(82, 15)
        Me.labelDescriptionDesc.TabIndex = 81
        Me.labelDescriptionDesc.Text = "Description:"
        Me.labelDescriptionDesc.Visible = False
        '
        'pictureBoxPanel
        '
        Me.pictureBoxPanel.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPanel.Location = New System.Drawing.Point(3, 3)
        Me.pictureBoxPanel.Name = "pictureBoxPanel"
        Me.pictureBoxPanel.Size = New System.Drawing.Size(17, 17)
        Me.pictureBoxPanel.TabIndex = 7
        Me.pictureBoxPanel.TabStop = False
        Me.pictureBoxPanel.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd, Me.mnuRename, Me.mnuDelete})
        Me.ctxMenu.Name = "ContextMenuStrip1"
        Me.ctxMenu.Size = New System.Drawing.Size(185, 70)
        '
        'mnuAdd
        '
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Size = New System.Drawing.Size(184, 22)
        Me.mnuAdd.Text = "New Department"
        '
        'mnuRename
        '
        Me.mnuRename.Name = "mnuRename"
        Me.mnuRename.Size = New System.Drawing.Size(184, 22)
        Me.mnuRename.Text = "Rename Department"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(184, 22)
        Me.mnuDelete.Text = "Delete Department"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.ToolStrip1)
        Me.Panel4.Controls.Add(Me.panelDetails)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(230, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(571, 547)
        Me.Panel4.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 55)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(571, 464)
        Me.Panel2.TabIndex = 23
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(6, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(489, 475)
        Me.TabControl1.TabIndex = 50
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(481, 449)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Employee Information :                                        "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.LLbRemove)
        Me.GroupBox5.Controls.Add(Me.LLbBrowse)
        Me.GroupBox5.Controls.Add(Me.pnlImage)
        Me.GroupBox5.Controls.Add(Me.txtEmailAddress)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.chkResign)
        Me.GroupBox5.Controls.Add(Me.dtpDOR)
        Me.GroupBox5.Controls.Add(Me.dtpEmpDate)
        Me.GroupBox5.Controls.Add(Me.btnLocation)
        Me.GroupBox5.Controls.Add(Me.txtLocationName)
        Me.GroupBox5.Controls.Add(Me.txtCompanyName)
        Me.GroupBox5.Controls.Add(Me.txtEnrollNumber)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.cboDesign)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.lnkDesignation)
        Me.GroupBox5.Controls.Add(Me.txtName)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtEmpNo)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Location = New System.Drawing.Point(1, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(476, 437)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'LLbRemove
        '
        Me.LLbRemove.AutoSize = True
        Me.LLbRemove.Location = New System.Drawing.Point(378, 151)
        Me.LLbRemove.Name = "LLbRemove"
        Me.LLbRemove.Size = New System.Drawing.Size(46, 13)
        Me.LLbRemove.TabIndex = 8
        Me.LLbRemove.TabStop = True
        Me.LLbRemove.Text = "Remove"
        '
        'LLbBrowse
        '
        Me.LLbBrowse.AutoSize = True
        Me.LLbBrowse.Location = New System.Drawing.Point(316, 151)
        Me.LLbBrowse.Name = "LLbBrowse"
        Me.LLbBrowse.Size = New System.Drawing.Size(42, 13)
        Me.LLbBrowse.TabIndex = 7
        Me.LLbBrowse.TabStop = True
        Me.LLbBrowse.Text = "Browse"
        '
        'pnlImage
        '
        Me.pnlImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImage.Controls.Add(Me.picStaff)
        Me.pnlImage.Location = New System.Drawing.Point(310, 16)
        Me.pnlImage.Name = "pnlImage"
        Me.pnlImage.Size = New System.Drawing.Size(117, 132)
        Me.pnlImage.TabIndex = 65
        '
        'picStaff
        '
        Me.picStaff.BackColor = System.Drawing.Color.Transparent
        Me.picStaff.Location = New System.Drawing.Point(8, 6)
        Me.picStaff.Name = "picStaff"
        Me.picStaff.Size = New System.Drawing.Size(102, 121)
        Me.picStaff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStaff.TabIndex = 26
        Me.picStaff.TabStop = False
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEmailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailAddress.Location = New System.Drawing.Point(125, 316)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(123, 21)
        Me.txtEmailAddress.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 321)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Email Address :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(2, 256)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 13)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Date of Employment :"
        '
        'chkResign
        '
        Me.chkResign.AutoSize = True
        Me.chkResign.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkResign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkResign.ForeColor = System.Drawing.Color.Red
        Me.chkResign.Location = New System.Drawing.Point(47, 388)
        Me.chkResign.Name = "chkResign"
        Me.chkResign.Size = New System.Drawing.Size(65, 17)
        Me.chkResign.TabIndex = 9
        Me.chkResign.Text = "Resign : "
        Me.chkResign.UseVisualStyleBackColor = True
        '
        'dtpDOR
        '
        Me.dtpDOR.CustomFormat = "dd/MMM/yyyy"
        Me.dtpDOR.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDOR.Location = New System.Drawing.Point(126, 384)
        Me.dtpDOR.Name = "dtpDOR"
        Me.dtpDOR.Size = New System.Drawing.Size(93, 21)
        Me.dtpDOR.TabIndex = 10
        '
        'dtpEmpDate
        '
        Me.dtpEmpDate.CustomFormat = Global.WinUI.My.MySettings.Default.dtpCustomFormat
        Me.dtpEmpDate.DataBindings.Add(New System.Windows.Forms.Binding("Format", Global.WinUI.My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEmpDate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", Global.WinUI.My.MySettings.Default, "dtpCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEmpDate.Format = Global.WinUI.My.MySettings.Default.dtpFormat
        Me.dtpEmpDate.Location = New System.Drawing.Point(125, 252)
        Me.dtpEmpDate.Name = "dtpEmpDate"
        Me.dtpEmpDate.Size = New System.Drawing.Size(123, 21)
        Me.dtpEmpDate.TabIndex = 4
        '
        'btnLocation
        '
        Me.btnLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLocation.Location = New System.Drawing.Point(379, 220)
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.Size = New System.Drawing.Size(30, 21)
        Me.btnLocation.TabIndex = 3
        Me.btnLocation.Text = "..."
        Me.btnLocation.UseVisualStyleBackColor = True
        '
        'txtLocationName
        '
        Me.txtLocationName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLocationName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocationName.Location = New System.Drawing.Point(125, 220)
        Me.txtLocationName.Name = "txtLocationName"
        Me.txtLocationName.Size = New System.Drawing.Size(123, 21)
        Me.txtLocationName.TabIndex = 59
        Me.ttDepartment.SetToolTip(Me.txtLocationName, "You can add new department by right clicking on Company Node." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can rename and delete existin" & _
                "g department by right clicking on Department Node.")
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyName.Location = New System.Drawing.Point(247, 220)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(130, 21)
        Me.txtCompanyName.TabIndex = 58
        Me.ttDepartment.SetToolTip(Me.txtCompanyName, "You can add new department by right clicking on Company Node." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can rename and delete existin" & _
                "g department by right clicking on Department Node.")
        '
        'txtEnrollNumber
        '
        Me.txtEnrollNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEnrollNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEnrollNumber.Location = New System.Drawing.Point(125, 124)
        Me.txtEnrollNumber.Name = "txtEnrollNumber"
        Me.txtEnrollNumber.Size = New System.Drawing.Size(123, 21)
        Me.txtEnrollNumber.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 226)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Department :"
        '
        'cboDesign
        '
        Me.cboDesign.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboDesign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboDesign.FormattingEnabled = True
        Me.cboDesign.Location = New System.Drawing.Point(126, 287)
        Me.cboDesign.Name = "cboDesign"
        Me.cboDesign.Size = New System.Drawing.Size(123, 21)
        Me.cboDesign.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Enrolment Number :"
        '
        'lnkDesignation
        '
        Me.lnkDesignation.AutoSize = True
        Me.lnkDesignation.Location = New System.Drawing.Point(43, 289)
        Me.lnkDesignation.Name = "lnkDesignation"
        Me.lnkDesignation.Size = New System.Drawing.Size(70, 13)
        Me.lnkDesignation.TabIndex = 55
        Me.lnkDesignation.TabStop = True
        Me.lnkDesignation.Text = "Designation :"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(125, 188)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(252, 21)
        Me.txtName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Name :"
        '
        'txtEmpNo
        '
        Me.txtEmpNo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEmpNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpNo.Location = New System.Drawing.Point(125, 156)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(123, 21)
        Me.txtEmpNo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(73, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Initial :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(125, 286)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 23)
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.grdCustomEmployeeField)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(481, 449)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Additional Information :                                       "
        '
        'grdCustomEmployeeField
        '
        Me.grdCustomEmployeeField.AllowDrop = True
        Me.grdCustomEmployeeField.AllowUserToAddRows = False
        Me.grdCustomEmployeeField.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.grdCustomEmployeeField.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdCustomEmployeeField.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCustomEmployeeField.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdCustomEmployeeField.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCustomEmployeeField.Location = New System.Drawing.Point(3, 13)
        Me.grdCustomEmployeeField.Name = "grdCustomEmployeeField"
        Me.grdCustomEmployeeField.RowHeadersVisible = False
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.grdCustomEmployeeField.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdCustomEmployeeField.Size = New System.Drawing.Size(472, 494)
        Me.grdCustomEmployeeField.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(571, 464)
        Me.Panel1.TabIndex = 23
        '
        'frm_GE_EmployeeSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Global.WinUI.My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(801, 547)
        Me.Controls.Add(Me.Panel4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_GE_EmployeeSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Setup"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.Panel4, 0)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelDetails.ResumeLayout(False)
        CType(Me.pictureBoxPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenu.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.pnlImage.ResumeLayout(False)
        CType(Me.picStaff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdCustomEmployeeField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents panelDetails As System.Windows.Forms.Panel
    Private WithEvents labelDescriptionDesc As System.Windows.Forms.Label
    Private WithEvents pictureBoxPanel As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkResign As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDOR As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEmpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnLocation As System.Windows.Forms.Button
    Friend WithEvents txtLocationName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtEnrollNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDesign As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkDesignation As System.Windows.Forms.LinkLabel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grdCustomEmployeeField As System.Windows.Forms.DataGridView
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LLbRemove As System.Windows.Forms.LinkLabel
    Friend WithEvents LLbBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlImage As System.Windows.Forms.Panel
    Friend WithEvents picStaff As System.Windows.Forms.PictureBox
    Friend WithEvents tspImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ttDepartment As System.Windows.Forms.ToolTip
End Class
