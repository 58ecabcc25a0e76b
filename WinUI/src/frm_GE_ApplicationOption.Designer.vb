<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GE_ApplicationOption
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grp_AttendanceType = New System.Windows.Forms.GroupBox
        Me.chkKeyboard = New System.Windows.Forms.CheckBox
        Me.chkUSBScanner = New System.Windows.Forms.CheckBox
        Me.chkTimeRecorder = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.BtnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstEmployeeData = New System.Windows.Forms.ListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnClearAllLog = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.rbtMilitary = New System.Windows.Forms.RadioButton
        Me.chkInOutMode = New System.Windows.Forms.CheckBox
        Me.rbtCivilian = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboFirstDay = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ttCustomEmpData = New System.Windows.Forms.ToolTip(Me.components)
        Me.gboxUSB = New System.Windows.Forms.GroupBox
        Me.chkUSBTestech = New System.Windows.Forms.CheckBox
        Me.chkUSBVerifinger = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.grp_AttendanceType.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.gboxUSB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.grp_AttendanceType)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(612, 586)
        Me.Panel1.TabIndex = 0
        '
        'grp_AttendanceType
        '
        Me.grp_AttendanceType.Controls.Add(Me.gboxUSB)
        Me.grp_AttendanceType.Controls.Add(Me.chkKeyboard)
        Me.grp_AttendanceType.Controls.Add(Me.chkUSBScanner)
        Me.grp_AttendanceType.Controls.Add(Me.chkTimeRecorder)
        Me.grp_AttendanceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_AttendanceType.ForeColor = System.Drawing.Color.Blue
        Me.grp_AttendanceType.Location = New System.Drawing.Point(322, 342)
        Me.grp_AttendanceType.Name = "grp_AttendanceType"
        Me.grp_AttendanceType.Size = New System.Drawing.Size(275, 232)
        Me.grp_AttendanceType.TabIndex = 8
        Me.grp_AttendanceType.TabStop = False
        Me.grp_AttendanceType.Text = "Data Collector "
        '
        'chkKeyboard
        '
        Me.chkKeyboard.AutoSize = True
        Me.chkKeyboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkKeyboard.ForeColor = System.Drawing.Color.Black
        Me.chkKeyboard.Location = New System.Drawing.Point(37, 98)
        Me.chkKeyboard.Name = "chkKeyboard"
        Me.chkKeyboard.Size = New System.Drawing.Size(71, 17)
        Me.chkKeyboard.TabIndex = 46
        Me.chkKeyboard.Text = "Keyboard"
        Me.chkKeyboard.UseVisualStyleBackColor = True
        '
        'chkUSBScanner
        '
        Me.chkUSBScanner.AutoSize = True
        Me.chkUSBScanner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkUSBScanner.ForeColor = System.Drawing.Color.Black
        Me.chkUSBScanner.Location = New System.Drawing.Point(37, 70)
        Me.chkUSBScanner.Name = "chkUSBScanner"
        Me.chkUSBScanner.Size = New System.Drawing.Size(91, 17)
        Me.chkUSBScanner.TabIndex = 45
        Me.chkUSBScanner.Text = "USB Scanner"
        Me.chkUSBScanner.UseVisualStyleBackColor = True
        '
        'chkTimeRecorder
        '
        Me.chkTimeRecorder.AutoSize = True
        Me.chkTimeRecorder.Checked = True
        Me.chkTimeRecorder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTimeRecorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTimeRecorder.ForeColor = System.Drawing.Color.Black
        Me.chkTimeRecorder.Location = New System.Drawing.Point(37, 42)
        Me.chkTimeRecorder.Name = "chkTimeRecorder"
        Me.chkTimeRecorder.Size = New System.Drawing.Size(96, 17)
        Me.chkTimeRecorder.TabIndex = 44
        Me.chkTimeRecorder.Text = "Time Recorder"
        Me.chkTimeRecorder.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnDown)
        Me.GroupBox4.Controls.Add(Me.btnUp)
        Me.GroupBox4.Controls.Add(Me.btnEdit)
        Me.GroupBox4.Controls.Add(Me.btnRemove)
        Me.GroupBox4.Controls.Add(Me.btnAdd)
        Me.GroupBox4.Controls.Add(Me.lstEmployeeData)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(17, 342)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(275, 232)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "User Defined fields for Employee Info "
        '
        'BtnDown
        '
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDown.Image = Global.WinUI.My.Resources.Resources.Move_Down
        Me.BtnDown.Location = New System.Drawing.Point(246, 152)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(19, 19)
        Me.BtnDown.TabIndex = 12
        Me.BtnDown.Tag = "Move Down"
        Me.ttCustomEmpData.SetToolTip(Me.BtnDown, "Edit custom data field")
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp.Image = Global.WinUI.My.Resources.Resources.Move_Up
        Me.btnUp.Location = New System.Drawing.Point(246, 125)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(19, 19)
        Me.btnUp.TabIndex = 11
        Me.btnUp.Tag = "Move Up"
        Me.ttCustomEmpData.SetToolTip(Me.btnUp, "Edit custom data field")
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEdit.Image = Global.WinUI.My.Resources.Resources.page_edit
        Me.btnEdit.Location = New System.Drawing.Point(246, 54)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(19, 19)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Tag = "Edit"
        Me.ttCustomEmpData.SetToolTip(Me.btnEdit, "Edit custom data field")
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.AccessibleDescription = ""
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemove.Image = Global.WinUI.My.Resources.Resources.action_stop
        Me.btnRemove.Location = New System.Drawing.Point(246, 75)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(19, 19)
        Me.btnRemove.TabIndex = 10
        Me.btnRemove.Tag = "Delete"
        Me.ttCustomEmpData.SetToolTip(Me.btnRemove, "Delete custom data field")
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAdd.Image = Global.WinUI.My.Resources.Resources.page
        Me.btnAdd.Location = New System.Drawing.Point(246, 33)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(19, 19)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Tag = "New"
        Me.ttCustomEmpData.SetToolTip(Me.btnAdd, "New custom data field in Employee Setup")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstEmployeeData
        '
        Me.lstEmployeeData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstEmployeeData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstEmployeeData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmployeeData.FormattingEnabled = True
        Me.lstEmployeeData.ItemHeight = 16
        Me.lstEmployeeData.Location = New System.Drawing.Point(8, 32)
        Me.lstEmployeeData.Name = "lstEmployeeData"
        Me.lstEmployeeData.Size = New System.Drawing.Size(229, 194)
        Me.lstEmployeeData.TabIndex = 6
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnClearAllLog)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtLog)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(20, 253)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(580, 72)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Event Log Section "
        '
        'btnClearAllLog
        '
        Me.btnClearAllLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.btnClearAllLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnClearAllLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearAllLog.Location = New System.Drawing.Point(353, 35)
        Me.btnClearAllLog.Name = "btnClearAllLog"
        Me.btnClearAllLog.Size = New System.Drawing.Size(132, 23)
        Me.btnClearAllLog.TabIndex = 44
        Me.btnClearAllLog.Text = "Clear All Log Now"
        Me.btnClearAllLog.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(178, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "days"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Clear Log older than :"
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLog.Location = New System.Drawing.Point(121, 35)
        Me.txtLog.MaxLength = 5
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(52, 20)
        Me.txtLog.TabIndex = 36
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboDateFormat)
        Me.GroupBox2.Controls.Add(Me.rbtMilitary)
        Me.GroupBox2.Controls.Add(Me.chkInOutMode)
        Me.GroupBox2.Controls.Add(Me.rbtCivilian)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cboFirstDay)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(16, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(581, 169)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Application Settings"
        '
        'cboDateFormat
        '
        Me.cboDateFormat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Items.AddRange(New Object() {"yyyy/MM/dd", "yyyy-MM-dd", "yyyy/MMM/dd", "yyyy-MMM-dd", "MM/dd/yyyy", "MM-dd-yyyy", "MMM/dd/yyyy", "MMM-dd-yyyy", "dd/MM/yyyy", "dd-MM-yyyy", "dd/MMM/yyyy", "dd-MMM-yyyy"})
        Me.cboDateFormat.Location = New System.Drawing.Point(122, 49)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(115, 21)
        Me.cboDateFormat.TabIndex = 40
        '
        'rbtMilitary
        '
        Me.rbtMilitary.AutoSize = True
        Me.rbtMilitary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtMilitary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtMilitary.ForeColor = System.Drawing.Color.Black
        Me.rbtMilitary.Location = New System.Drawing.Point(355, 80)
        Me.rbtMilitary.Name = "rbtMilitary"
        Me.rbtMilitary.Size = New System.Drawing.Size(154, 17)
        Me.rbtMilitary.TabIndex = 43
        Me.rbtMilitary.Tag = "HH:mm"
        Me.rbtMilitary.Text = "Military Time (01:00 - 24:00)"
        Me.rbtMilitary.UseVisualStyleBackColor = True
        '
        'chkInOutMode
        '
        Me.chkInOutMode.AutoSize = True
        Me.chkInOutMode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInOutMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInOutMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInOutMode.ForeColor = System.Drawing.Color.Black
        Me.chkInOutMode.Location = New System.Drawing.Point(18, 129)
        Me.chkInOutMode.Name = "chkInOutMode"
        Me.chkInOutMode.Size = New System.Drawing.Size(115, 17)
        Me.chkInOutMode.TabIndex = 1
        Me.chkInOutMode.Text = "Allow In/Out Mode:"
        Me.chkInOutMode.UseVisualStyleBackColor = True
        '
        'rbtCivilian
        '
        Me.rbtCivilian.AutoSize = True
        Me.rbtCivilian.Checked = True
        Me.rbtCivilian.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtCivilian.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtCivilian.ForeColor = System.Drawing.Color.Black
        Me.rbtCivilian.Location = New System.Drawing.Point(355, 47)
        Me.rbtCivilian.Name = "rbtCivilian"
        Me.rbtCivilian.Size = New System.Drawing.Size(187, 17)
        Me.rbtCivilian.TabIndex = 42
        Me.rbtCivilian.TabStop = True
        Me.rbtCivilian.Tag = "hh:mm tt"
        Me.rbtCivilian.Text = "Civilian Time (01:00AM - 12:00PM)"
        Me.rbtCivilian.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(285, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Time Format:"
        '
        'cboFirstDay
        '
        Me.cboFirstDay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboFirstDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFirstDay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboFirstDay.FormattingEnabled = True
        Me.cboFirstDay.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.cboFirstDay.Location = New System.Drawing.Point(122, 89)
        Me.cboFirstDay.Name = "cboFirstDay"
        Me.cboFirstDay.Size = New System.Drawing.Size(114, 21)
        Me.cboFirstDay.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(49, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Date Format:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "First day of week :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(121, 48)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(117, 23)
        Me.PictureBox1.TabIndex = 45
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(121, 88)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(116, 23)
        Me.PictureBox2.TabIndex = 46
        Me.PictureBox2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = Global.WinUI.My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.ToolStripSeparator2, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(612, 55)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = Global.WinUI.My.Resources.Resources.Save
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(52, 52)
        Me.btnSave.Text = "Save Ctrl+S"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'gboxUSB
        '
        Me.gboxUSB.Controls.Add(Me.chkUSBTestech)
        Me.gboxUSB.Controls.Add(Me.chkUSBVerifinger)
        Me.gboxUSB.Location = New System.Drawing.Point(37, 125)
        Me.gboxUSB.Name = "gboxUSB"
        Me.gboxUSB.Size = New System.Drawing.Size(200, 82)
        Me.gboxUSB.TabIndex = 47
        Me.gboxUSB.TabStop = False
        Me.gboxUSB.Text = "USB Scanner Type"
        Me.gboxUSB.Visible = False
        '
        'chkUSBTestech
        '
        Me.chkUSBTestech.AutoSize = True
        Me.chkUSBTestech.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkUSBTestech.ForeColor = System.Drawing.Color.Black
        Me.chkUSBTestech.Location = New System.Drawing.Point(21, 52)
        Me.chkUSBTestech.Name = "chkUSBTestech"
        Me.chkUSBTestech.Size = New System.Drawing.Size(65, 17)
        Me.chkUSBTestech.TabIndex = 48
        Me.chkUSBTestech.Text = "Testech"
        Me.chkUSBTestech.UseVisualStyleBackColor = True
        '
        'chkUSBVerifinger
        '
        Me.chkUSBVerifinger.AutoSize = True
        Me.chkUSBVerifinger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkUSBVerifinger.ForeColor = System.Drawing.Color.Black
        Me.chkUSBVerifinger.Location = New System.Drawing.Point(21, 25)
        Me.chkUSBVerifinger.Name = "chkUSBVerifinger"
        Me.chkUSBVerifinger.Size = New System.Drawing.Size(70, 17)
        Me.chkUSBVerifinger.TabIndex = 47
        Me.chkUSBVerifinger.Text = "Verifinger"
        Me.chkUSBVerifinger.UseVisualStyleBackColor = True
        '
        'frm_GE_ApplicationOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Global.WinUI.My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(612, 586)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_GE_ApplicationOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application Option"
        Me.Panel1.ResumeLayout(False)
        Me.grp_AttendanceType.ResumeLayout(False)
        Me.grp_AttendanceType.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gboxUSB.ResumeLayout(False)
        Me.gboxUSB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkInOutMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbtMilitary As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCivilian As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboFirstDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstEmployeeData As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearAllLog As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents grp_AttendanceType As System.Windows.Forms.GroupBox
    Friend WithEvents chkKeyboard As System.Windows.Forms.CheckBox
    Friend WithEvents chkUSBScanner As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeRecorder As System.Windows.Forms.CheckBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents ttCustomEmpData As System.Windows.Forms.ToolTip
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents gboxUSB As System.Windows.Forms.GroupBox
    Friend WithEvents chkUSBTestech As System.Windows.Forms.CheckBox
    Friend WithEvents chkUSBVerifinger As System.Windows.Forms.CheckBox
End Class
