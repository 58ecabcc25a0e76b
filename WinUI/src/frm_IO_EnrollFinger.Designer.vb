<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_IO_EnrollFinger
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_IO_EnrollFinger))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.print = New System.Windows.Forms.ToolStripLabel
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.btnConnect = New System.Windows.Forms.Button
        Me.imgListFinger = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmnuToMachine = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnuToDB = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnuDeleteMachine = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnuDeleteDB = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnuDeleteFingerTemplateFromBothMechineAndDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPrivilege = New System.Windows.Forms.ComboBox
        Me.lblPrivilege = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblName = New System.Windows.Forms.Label
        Me.btnUpload = New System.Windows.Forms.Button
        Me.btnDownload = New System.Windows.Forms.Button
        Me.tvEmployee = New System.Windows.Forms.TreeView
        Me.btnUpDown = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ImportFinger = New System.Windows.Forms.GroupBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.pic9 = New System.Windows.Forms.PictureBox
        Me.pic8 = New System.Windows.Forms.PictureBox
        Me.pic7 = New System.Windows.Forms.PictureBox
        Me.pic6 = New System.Windows.Forms.PictureBox
        Me.pic5 = New System.Windows.Forms.PictureBox
        Me.pic4 = New System.Windows.Forms.PictureBox
        Me.pic3 = New System.Windows.Forms.PictureBox
        Me.pic2 = New System.Windows.Forms.PictureBox
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.pic0 = New System.Windows.Forms.PictureBox
        Me.picBackground = New System.Windows.Forms.PictureBox
        Me.cboDeviceName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboDeviceType = New System.Windows.Forms.ComboBox
        Me.pnlUpDown = New System.Windows.Forms.Panel
        Me.lblUpDownStatus = New System.Windows.Forms.Label
        Me.btnUpDownCancel = New System.Windows.Forms.Button
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlPrivilege = New System.Windows.Forms.Panel
        Me.pnlDeviceType = New System.Windows.Forms.Panel
        Me.pnlDeviceName = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ToolStrip1.SuspendLayout()
        Me.ctxMenu.SuspendLayout()
        Me.ImportFinger.SuspendLayout()
        CType(Me.pic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUpDown.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlPrivilege.SuspendLayout()
        Me.pnlDeviceType.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvLocation
        '
        Me.tvLocation.LineColor = System.Drawing.Color.Black
        Me.tvLocation.Location = New System.Drawing.Point(8, 0)
        Me.tvLocation.Size = New System.Drawing.Size(183, 608)
        Me.tvLocation.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "action_go.gif")
        Me.ImageList1.Images.SetKeyName(1, "bg.gif")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.print, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(719, 55)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'print
        '
        Me.print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(0, 52)
        Me.print.Text = "Print"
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
        'btnConnect
        '
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Location = New System.Drawing.Point(450, 4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(89, 23)
        Me.btnConnect.TabIndex = 2
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'imgListFinger
        '
        Me.imgListFinger.ImageStream = CType(resources.GetObject("imgListFinger.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListFinger.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListFinger.Images.SetKeyName(0, "")
        Me.imgListFinger.Images.SetKeyName(1, "")
        Me.imgListFinger.Images.SetKeyName(2, "")
        Me.imgListFinger.Images.SetKeyName(3, "")
        Me.imgListFinger.Images.SetKeyName(4, "")
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmnuToMachine, Me.tmnuToDB, Me.tmnuDeleteMachine, Me.tmnuDeleteDB, Me.tmnuDeleteFingerTemplateFromBothMechineAndDatabase})
        Me.ctxMenu.Name = "ctxMenu"
        Me.ctxMenu.Size = New System.Drawing.Size(360, 114)
        '
        'tmnuToMachine
        '
        Me.tmnuToMachine.Name = "tmnuToMachine"
        Me.tmnuToMachine.Size = New System.Drawing.Size(359, 22)
        Me.tmnuToMachine.Text = "Upload Finger Template from database to machine"
        '
        'tmnuToDB
        '
        Me.tmnuToDB.Name = "tmnuToDB"
        Me.tmnuToDB.Size = New System.Drawing.Size(359, 22)
        Me.tmnuToDB.Text = "Download Finger Template from machine to database"
        '
        'tmnuDeleteMachine
        '
        Me.tmnuDeleteMachine.Name = "tmnuDeleteMachine"
        Me.tmnuDeleteMachine.Size = New System.Drawing.Size(359, 22)
        Me.tmnuDeleteMachine.Text = "Delete Finger Template from machine"
        '
        'tmnuDeleteDB
        '
        Me.tmnuDeleteDB.Name = "tmnuDeleteDB"
        Me.tmnuDeleteDB.Size = New System.Drawing.Size(359, 22)
        Me.tmnuDeleteDB.Text = "Delete Finger Template from database"
        '
        'tmnuDeleteFingerTemplateFromBothMechineAndDatabase
        '
        Me.tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Name = "tmnuDeleteFingerTemplateFromBothMechineAndDatabase"
        Me.tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Size = New System.Drawing.Size(359, 22)
        Me.tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Text = "Delete Finger Template From both mechine and database"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Yellow
        Me.Panel1.Location = New System.Drawing.Point(33, 421)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(34, 24)
        Me.Panel1.TabIndex = 51
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Thistle
        Me.Panel2.Location = New System.Drawing.Point(33, 451)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(34, 24)
        Me.Panel2.TabIndex = 52
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.Location = New System.Drawing.Point(33, 481)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(34, 24)
        Me.Panel3.TabIndex = 52
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel4.Location = New System.Drawing.Point(33, 391)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(34, 24)
        Me.Panel4.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(73, 398)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "New "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(73, 430)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Finger in database"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(73, 488)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "From Machine"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(72, 459)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 13)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Both DataBase And Machine"
        '
        'cboPrivilege
        '
        Me.cboPrivilege.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrivilege.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboPrivilege.FormattingEnabled = True
        Me.cboPrivilege.Items.AddRange(New Object() {"Common User", "Enroller", "Administrator", "Supervisor"})
        Me.cboPrivilege.Location = New System.Drawing.Point(0, 0)
        Me.cboPrivilege.Name = "cboPrivilege"
        Me.cboPrivilege.Size = New System.Drawing.Size(124, 21)
        Me.cboPrivilege.TabIndex = 0
        Me.cboPrivilege.Visible = False
        '
        'lblPrivilege
        '
        Me.lblPrivilege.AutoSize = True
        Me.lblPrivilege.BackColor = System.Drawing.Color.White
        Me.lblPrivilege.Location = New System.Drawing.Point(25, 52)
        Me.lblPrivilege.Name = "lblPrivilege"
        Me.lblPrivilege.Size = New System.Drawing.Size(54, 13)
        Me.lblPrivilege.TabIndex = 59
        Me.lblPrivilege.Text = "Privilege :"
        Me.lblPrivilege.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Enabled = False
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(220, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 61
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.White
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(38, 102)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(0, 15)
        Me.lblName.TabIndex = 62
        '
        'btnUpload
        '
        Me.btnUpload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpload.Location = New System.Drawing.Point(385, 43)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(132, 25)
        Me.btnUpload.TabIndex = 3
        Me.btnUpload.Text = "Upload Finger"
        Me.btnUpload.UseVisualStyleBackColor = True
        Me.btnUpload.Visible = False
        '
        'btnDownload
        '
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownload.Location = New System.Drawing.Point(544, 43)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(132, 25)
        Me.btnDownload.TabIndex = 4
        Me.btnDownload.Text = "Download Finger"
        Me.btnDownload.UseVisualStyleBackColor = True
        Me.btnDownload.Visible = False
        '
        'tvEmployee
        '
        Me.tvEmployee.CheckBoxes = True
        Me.tvEmployee.Dock = System.Windows.Forms.DockStyle.Top
        Me.tvEmployee.ImageIndex = 0
        Me.tvEmployee.ImageList = Me.ImageList1
        Me.tvEmployee.Location = New System.Drawing.Point(0, 0)
        Me.tvEmployee.Name = "tvEmployee"
        Me.tvEmployee.SelectedImageIndex = 0
        Me.tvEmployee.Size = New System.Drawing.Size(328, 379)
        Me.tvEmployee.TabIndex = 65
        '
        'btnUpDown
        '
        Me.btnUpDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUpDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpDown.Location = New System.Drawing.Point(29, 387)
        Me.btnUpDown.Name = "btnUpDown"
        Me.btnUpDown.Size = New System.Drawing.Size(106, 23)
        Me.btnUpDown.TabIndex = 66
        Me.btnUpDown.Text = "Start Download"
        Me.btnUpDown.UseVisualStyleBackColor = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(827, 25)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 502)
        Me.Splitter1.TabIndex = 67
        Me.Splitter1.TabStop = False
        '
        'ImportFinger
        '
        Me.ImportFinger.Controls.Add(Me.lblStatus)
        Me.ImportFinger.Controls.Add(Me.ProgressBar1)
        Me.ImportFinger.Controls.Add(Me.btnCancel)
        Me.ImportFinger.Location = New System.Drawing.Point(400, 400)
        Me.ImportFinger.Name = "ImportFinger"
        Me.ImportFinger.Size = New System.Drawing.Size(294, 64)
        Me.ImportFinger.TabIndex = 68
        Me.ImportFinger.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(6, 39)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Status"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 14)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(204, 19)
        Me.ProgressBar1.TabIndex = 0
        '
        'pic9
        '
        Me.pic9.BackColor = System.Drawing.Color.Transparent
        Me.pic9.ContextMenuStrip = Me.ctxMenu
        Me.pic9.Location = New System.Drawing.Point(582, 269)
        Me.pic9.Name = "pic9"
        Me.pic9.Size = New System.Drawing.Size(15, 15)
        Me.pic9.TabIndex = 50
        Me.pic9.TabStop = False
        Me.pic9.Tag = "0"
        '
        'pic8
        '
        Me.pic8.BackColor = System.Drawing.Color.Transparent
        Me.pic8.ContextMenuStrip = Me.ctxMenu
        Me.pic8.Location = New System.Drawing.Point(546, 192)
        Me.pic8.Name = "pic8"
        Me.pic8.Size = New System.Drawing.Size(15, 15)
        Me.pic8.TabIndex = 49
        Me.pic8.TabStop = False
        Me.pic8.Tag = "0"
        '
        'pic7
        '
        Me.pic7.BackColor = System.Drawing.Color.Transparent
        Me.pic7.ContextMenuStrip = Me.ctxMenu
        Me.pic7.Location = New System.Drawing.Point(512, 153)
        Me.pic7.Name = "pic7"
        Me.pic7.Size = New System.Drawing.Size(15, 15)
        Me.pic7.TabIndex = 48
        Me.pic7.TabStop = False
        Me.pic7.Tag = "0"
        '
        'pic6
        '
        Me.pic6.BackColor = System.Drawing.Color.Transparent
        Me.pic6.ContextMenuStrip = Me.ctxMenu
        Me.pic6.Location = New System.Drawing.Point(463, 153)
        Me.pic6.Name = "pic6"
        Me.pic6.Size = New System.Drawing.Size(15, 15)
        Me.pic6.TabIndex = 47
        Me.pic6.TabStop = False
        Me.pic6.Tag = "0"
        '
        'pic5
        '
        Me.pic5.BackColor = System.Drawing.Color.Transparent
        Me.pic5.ContextMenuStrip = Me.ctxMenu
        Me.pic5.Location = New System.Drawing.Point(373, 236)
        Me.pic5.Name = "pic5"
        Me.pic5.Size = New System.Drawing.Size(15, 15)
        Me.pic5.TabIndex = 46
        Me.pic5.TabStop = False
        Me.pic5.Tag = "0"
        '
        'pic4
        '
        Me.pic4.BackColor = System.Drawing.Color.Transparent
        Me.pic4.ContextMenuStrip = Me.ctxMenu
        Me.pic4.Location = New System.Drawing.Point(340, 236)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(15, 15)
        Me.pic4.TabIndex = 45
        Me.pic4.TabStop = False
        Me.pic4.Tag = "0"
        '
        'pic3
        '
        Me.pic3.BackColor = System.Drawing.Color.Transparent
        Me.pic3.ContextMenuStrip = Me.ctxMenu
        Me.pic3.Location = New System.Drawing.Point(249, 153)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(15, 15)
        Me.pic3.TabIndex = 44
        Me.pic3.TabStop = False
        Me.pic3.Tag = "0"
        '
        'pic2
        '
        Me.pic2.BackColor = System.Drawing.Color.Transparent
        Me.pic2.ContextMenuStrip = Me.ctxMenu
        Me.pic2.Location = New System.Drawing.Point(200, 154)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(15, 15)
        Me.pic2.TabIndex = 43
        Me.pic2.TabStop = False
        Me.pic2.Tag = "0"
        '
        'pic1
        '
        Me.pic1.BackColor = System.Drawing.Color.Transparent
        Me.pic1.ContextMenuStrip = Me.ctxMenu
        Me.pic1.Location = New System.Drawing.Point(168, 198)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(15, 15)
        Me.pic1.TabIndex = 42
        Me.pic1.TabStop = False
        Me.pic1.Tag = "0"
        '
        'pic0
        '
        Me.pic0.BackColor = System.Drawing.Color.Transparent
        Me.pic0.ContextMenuStrip = Me.ctxMenu
        Me.pic0.Location = New System.Drawing.Point(131, 272)
        Me.pic0.Name = "pic0"
        Me.pic0.Size = New System.Drawing.Size(15, 15)
        Me.pic0.TabIndex = 41
        Me.pic0.TabStop = False
        Me.pic0.Tag = "0"
        '
        'picBackground
        '
        Me.picBackground.BackColor = System.Drawing.Color.Silver
        Me.picBackground.Image = CType(resources.GetObject("picBackground.Image"), System.Drawing.Image)
        Me.picBackground.InitialImage = Nothing
        Me.picBackground.Location = New System.Drawing.Point(5, 33)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(706, 489)
        Me.picBackground.TabIndex = 40
        Me.picBackground.TabStop = False
        '
        'cboDeviceName
        '
        Me.cboDeviceName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDeviceName.FormattingEnabled = True
        Me.cboDeviceName.Location = New System.Drawing.Point(304, 5)
        Me.cboDeviceName.Name = "cboDeviceName"
        Me.cboDeviceName.Size = New System.Drawing.Size(121, 21)
        Me.cboDeviceName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(234, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Device Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Device Type"
        '
        'cboDeviceType
        '
        Me.cboDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDeviceType.FormattingEnabled = True
        Me.cboDeviceType.Items.AddRange(New Object() {"Time Recorder", "USB Scanner"})
        Me.cboDeviceType.Location = New System.Drawing.Point(0, 0)
        Me.cboDeviceType.Name = "cboDeviceType"
        Me.cboDeviceType.Size = New System.Drawing.Size(121, 21)
        Me.cboDeviceType.TabIndex = 0
        '
        'pnlUpDown
        '
        Me.pnlUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUpDown.Controls.Add(Me.lblUpDownStatus)
        Me.pnlUpDown.Controls.Add(Me.tvEmployee)
        Me.pnlUpDown.Controls.Add(Me.btnUpDownCancel)
        Me.pnlUpDown.Controls.Add(Me.btnUpDown)
        Me.pnlUpDown.Location = New System.Drawing.Point(561, 103)
        Me.pnlUpDown.Name = "pnlUpDown"
        Me.pnlUpDown.Size = New System.Drawing.Size(330, 440)
        Me.pnlUpDown.TabIndex = 74
        Me.pnlUpDown.Visible = False
        '
        'lblUpDownStatus
        '
        Me.lblUpDownStatus.AutoSize = True
        Me.lblUpDownStatus.Location = New System.Drawing.Point(6, 421)
        Me.lblUpDownStatus.Name = "lblUpDownStatus"
        Me.lblUpDownStatus.Size = New System.Drawing.Size(88, 13)
        Me.lblUpDownStatus.TabIndex = 68
        Me.lblUpDownStatus.Text = "lblUpDownStatus"
        Me.lblUpDownStatus.Visible = False
        '
        'btnUpDownCancel
        '
        Me.btnUpDownCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUpDownCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpDownCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpDownCancel.Location = New System.Drawing.Point(186, 387)
        Me.btnUpDownCancel.Name = "btnUpDownCancel"
        Me.btnUpDownCancel.Size = New System.Drawing.Size(106, 23)
        Me.btnUpDownCancel.TabIndex = 67
        Me.btnUpDownCancel.Text = "Cancel"
        Me.btnUpDownCancel.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlPrivilege)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.pic0)
        Me.pnlMain.Controls.Add(Me.pic1)
        Me.pnlMain.Controls.Add(Me.pic2)
        Me.pnlMain.Controls.Add(Me.pic3)
        Me.pnlMain.Controls.Add(Me.pic4)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.pic5)
        Me.pnlMain.Controls.Add(Me.cboDeviceName)
        Me.pnlMain.Controls.Add(Me.btnConnect)
        Me.pnlMain.Controls.Add(Me.lblName)
        Me.pnlMain.Controls.Add(Me.pic7)
        Me.pnlMain.Controls.Add(Me.pic8)
        Me.pnlMain.Controls.Add(Me.btnDownload)
        Me.pnlMain.Controls.Add(Me.pic9)
        Me.pnlMain.Controls.Add(Me.lblPrivilege)
        Me.pnlMain.Controls.Add(Me.pic6)
        Me.pnlMain.Controls.Add(Me.btnUpload)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.Panel2)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.Panel4)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.picBackground)
        Me.pnlMain.Controls.Add(Me.pnlDeviceType)
        Me.pnlMain.Controls.Add(Me.pnlDeviceName)
        Me.pnlMain.Location = New System.Drawing.Point(197, 67)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(713, 527)
        Me.pnlMain.TabIndex = 75
        '
        'pnlPrivilege
        '
        Me.pnlPrivilege.BackColor = System.Drawing.Color.White
        Me.pnlPrivilege.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrivilege.Controls.Add(Me.cboPrivilege)
        Me.pnlPrivilege.Location = New System.Drawing.Point(96, 49)
        Me.pnlPrivilege.Name = "pnlPrivilege"
        Me.pnlPrivilege.Size = New System.Drawing.Size(126, 23)
        Me.pnlPrivilege.TabIndex = 76
        Me.pnlPrivilege.Visible = False
        '
        'pnlDeviceType
        '
        Me.pnlDeviceType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDeviceType.Controls.Add(Me.cboDeviceType)
        Me.pnlDeviceType.Location = New System.Drawing.Point(84, 5)
        Me.pnlDeviceType.Name = "pnlDeviceType"
        Me.pnlDeviceType.Size = New System.Drawing.Size(123, 23)
        Me.pnlDeviceType.TabIndex = 74
        '
        'pnlDeviceName
        '
        Me.pnlDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDeviceName.Location = New System.Drawing.Point(303, 4)
        Me.pnlDeviceName.Name = "pnlDeviceName"
        Me.pnlDeviceName.Size = New System.Drawing.Size(123, 23)
        Me.pnlDeviceName.TabIndex = 75
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ToolStrip1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(191, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(719, 61)
        Me.Panel5.TabIndex = 76
        '
        'frm_IO_EnrollFinger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(910, 608)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.ImportFinger)
        Me.Controls.Add(Me.pnlUpDown)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_IO_EnrollFinger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enroll Finger Template"
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.tvLocation, 0)
        Me.Controls.SetChildIndex(Me.pnlUpDown, 0)
        Me.Controls.SetChildIndex(Me.ImportFinger, 0)
        Me.Controls.SetChildIndex(Me.Panel5, 0)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ctxMenu.ResumeLayout(False)
        Me.ImportFinger.ResumeLayout(False)
        Me.ImportFinger.PerformLayout()
        CType(Me.pic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUpDown.ResumeLayout(False)
        Me.pnlUpDown.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlPrivilege.ResumeLayout(False)
        Me.pnlDeviceType.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents print As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents picBackground As System.Windows.Forms.PictureBox
    Friend WithEvents imgListFinger As System.Windows.Forms.ImageList
    Friend WithEvents pic0 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmnuToMachine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnuToDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnuDeleteMachine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnuDeleteDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboPrivilege As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrivilege As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents tmnuDeleteFingerTemplateFromBothMechineAndDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents tvEmployee As System.Windows.Forms.TreeView
    Friend WithEvents btnUpDown As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ImportFinger As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cboDeviceName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlUpDown As System.Windows.Forms.Panel
    Friend WithEvents btnUpDownCancel As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblUpDownStatus As System.Windows.Forms.Label
    Friend WithEvents pnlPrivilege As System.Windows.Forms.Panel
    Friend WithEvents pnlDeviceType As System.Windows.Forms.Panel
    Friend WithEvents pnlDeviceName As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
End Class
