<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_IO_TimeRecorderUtilities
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_IO_TimeRecorderUtilities))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboComport = New System.Windows.Forms.ComboBox
        Me.rbtCom = New System.Windows.Forms.RadioButton
        Me.rbtTCPIP = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboBudrate = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIPadd = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.grpCom = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpTCPIP = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.FPFunctions = New System.Windows.Forms.TabControl
        Me.Import = New System.Windows.Forms.TabPage
        Me.pbImportLog = New System.Windows.Forms.ProgressBar
        Me.dt_ToDate = New System.Windows.Forms.DateTimePicker
        Me.dt_FromDate = New System.Windows.Forms.DateTimePicker
        Me.btnviewlog = New System.Windows.Forms.Button
        Me.btnfileview = New System.Windows.Forms.Button
        Me.txtFilepath = New System.Windows.Forms.TextBox
        Me.chkIsFromFlashDisk = New System.Windows.Forms.CheckBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnbackup = New System.Windows.Forms.Button
        Me.btnRemoveAdmin = New System.Windows.Forms.TabPage
        Me.cmdDownloadLogTextFile = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnDeleteLog = New System.Windows.Forms.Button
        Me.btnUploadShortName = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.gbMachineInfo = New System.Windows.Forms.GroupBox
        Me.grpCom.SuspendLayout()
        Me.grpTCPIP.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FPFunctions.SuspendLayout()
        Me.Import.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.btnRemoveAdmin.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.gbMachineInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(107, 25)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(146, 21)
        Me.txtDescription.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Connection Type"
        '
        'cboComport
        '
        Me.cboComport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComport.Enabled = False
        Me.cboComport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboComport.FormattingEnabled = True
        Me.cboComport.Items.AddRange(New Object() {"Com1", "Com2", "Com3", "Com4", "Com5", "Com6", "Com7", "Com8"})
        Me.cboComport.Location = New System.Drawing.Point(89, 24)
        Me.cboComport.Name = "cboComport"
        Me.cboComport.Size = New System.Drawing.Size(90, 21)
        Me.cboComport.TabIndex = 5
        '
        'rbtCom
        '
        Me.rbtCom.AutoSize = True
        Me.rbtCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtCom.Location = New System.Drawing.Point(44, 93)
        Me.rbtCom.Name = "rbtCom"
        Me.rbtCom.Size = New System.Drawing.Size(70, 17)
        Me.rbtCom.TabIndex = 6
        Me.rbtCom.TabStop = True
        Me.rbtCom.Text = "COM Port"
        Me.rbtCom.UseVisualStyleBackColor = True
        '
        'rbtTCPIP
        '
        Me.rbtTCPIP.AutoSize = True
        Me.rbtTCPIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtTCPIP.Location = New System.Drawing.Point(44, 119)
        Me.rbtTCPIP.Name = "rbtTCPIP"
        Me.rbtTCPIP.Size = New System.Drawing.Size(57, 17)
        Me.rbtTCPIP.TabIndex = 7
        Me.rbtTCPIP.TabStop = True
        Me.rbtTCPIP.Text = "TCP/IP"
        Me.rbtTCPIP.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Port"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Baud rate"
        '
        'cboBudrate
        '
        Me.cboBudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBudrate.Enabled = False
        Me.cboBudrate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboBudrate.FormattingEnabled = True
        Me.cboBudrate.Items.AddRange(New Object() {"300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cboBudrate.Location = New System.Drawing.Point(89, 60)
        Me.cboBudrate.Name = "cboBudrate"
        Me.cboBudrate.Size = New System.Drawing.Size(90, 21)
        Me.cboBudrate.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "IP Address"
        '
        'txtIPadd
        '
        Me.txtIPadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPadd.Enabled = False
        Me.txtIPadd.Location = New System.Drawing.Point(83, 24)
        Me.txtIPadd.Name = "txtIPadd"
        Me.txtIPadd.Size = New System.Drawing.Size(168, 21)
        Me.txtIPadd.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "COM Port"
        '
        'txtPort
        '
        Me.txtPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPort.Enabled = False
        Me.txtPort.Location = New System.Drawing.Point(83, 60)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(74, 21)
        Me.txtPort.TabIndex = 14
        '
        'grpCom
        '
        Me.grpCom.Controls.Add(Me.Label7)
        Me.grpCom.Controls.Add(Me.cboBudrate)
        Me.grpCom.Controls.Add(Me.Label5)
        Me.grpCom.Controls.Add(Me.cboComport)
        Me.grpCom.Controls.Add(Me.Panel2)
        Me.grpCom.Controls.Add(Me.Panel1)
        Me.grpCom.Location = New System.Drawing.Point(143, 65)
        Me.grpCom.Name = "grpCom"
        Me.grpCom.Size = New System.Drawing.Size(266, 101)
        Me.grpCom.TabIndex = 15
        Me.grpCom.TabStop = False
        Me.grpCom.Text = "COM Port"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(88, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(92, 23)
        Me.Panel2.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(88, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(92, 23)
        Me.Panel1.TabIndex = 15
        '
        'grpTCPIP
        '
        Me.grpTCPIP.Controls.Add(Me.txtPort)
        Me.grpTCPIP.Controls.Add(Me.txtIPadd)
        Me.grpTCPIP.Controls.Add(Me.Label6)
        Me.grpTCPIP.Controls.Add(Me.Label4)
        Me.grpTCPIP.Location = New System.Drawing.Point(143, 65)
        Me.grpTCPIP.Name = "grpTCPIP"
        Me.grpTCPIP.Size = New System.Drawing.Size(266, 101)
        Me.grpTCPIP.TabIndex = 16
        Me.grpTCPIP.TabStop = False
        Me.grpTCPIP.Text = "TCP/IP"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(124, 474)
        Me.DataGridView1.TabIndex = 19
        '
        'FPFunctions
        '
        Me.FPFunctions.Controls.Add(Me.Import)
        Me.FPFunctions.Controls.Add(Me.TabPage2)
        Me.FPFunctions.Controls.Add(Me.btnRemoveAdmin)
        Me.FPFunctions.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.FPFunctions.Location = New System.Drawing.Point(155, 261)
        Me.FPFunctions.Name = "FPFunctions"
        Me.FPFunctions.SelectedIndex = 0
        Me.FPFunctions.Size = New System.Drawing.Size(478, 171)
        Me.FPFunctions.TabIndex = 23
        '
        'Import
        '
        Me.Import.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Import.Controls.Add(Me.pbImportLog)
        Me.Import.Controls.Add(Me.dt_ToDate)
        Me.Import.Controls.Add(Me.dt_FromDate)
        Me.Import.Controls.Add(Me.btnviewlog)
        Me.Import.Controls.Add(Me.btnfileview)
        Me.Import.Controls.Add(Me.txtFilepath)
        Me.Import.Controls.Add(Me.chkIsFromFlashDisk)
        Me.Import.Controls.Add(Me.btnImport)
        Me.Import.Controls.Add(Me.Label8)
        Me.Import.Controls.Add(Me.Label9)
        Me.Import.Location = New System.Drawing.Point(4, 22)
        Me.Import.Name = "Import"
        Me.Import.Padding = New System.Windows.Forms.Padding(3)
        Me.Import.Size = New System.Drawing.Size(470, 145)
        Me.Import.TabIndex = 0
        Me.Import.Text = "Import Log                       "
        '
        'pbImportLog
        '
        Me.pbImportLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbImportLog.Location = New System.Drawing.Point(3, 121)
        Me.pbImportLog.Name = "pbImportLog"
        Me.pbImportLog.Size = New System.Drawing.Size(464, 21)
        Me.pbImportLog.TabIndex = 21
        '
        'dt_ToDate
        '
        Me.dt_ToDate.CustomFormat = My.MySettings.Default.dtpCustomFormat
        Me.dt_ToDate.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dt_ToDate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dt_ToDate.Format = My.MySettings.Default.dtpFormat
        Me.dt_ToDate.Location = New System.Drawing.Point(308, 21)
        Me.dt_ToDate.Name = "dt_ToDate"
        Me.dt_ToDate.Size = New System.Drawing.Size(100, 21)
        Me.dt_ToDate.TabIndex = 3
        Me.dt_ToDate.Value = New Date(2008, 4, 4, 0, 0, 0, 0)
        '
        'dt_FromDate
        '
        Me.dt_FromDate.CustomFormat = My.MySettings.Default.dtpCustomFormat
        Me.dt_FromDate.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dt_FromDate.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dt_FromDate.Format = My.MySettings.Default.dtpFormat
        Me.dt_FromDate.Location = New System.Drawing.Point(163, 21)
        Me.dt_FromDate.Name = "dt_FromDate"
        Me.dt_FromDate.Size = New System.Drawing.Size(98, 21)
        Me.dt_FromDate.TabIndex = 2
        Me.dt_FromDate.Value = New Date(2008, 4, 4, 0, 0, 0, 0)
        '
        'btnviewlog
        '
        Me.btnviewlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnviewlog.Location = New System.Drawing.Point(323, 92)
        Me.btnviewlog.Name = "btnviewlog"
        Me.btnviewlog.Size = New System.Drawing.Size(65, 23)
        Me.btnviewlog.TabIndex = 7
        Me.btnviewlog.Text = "View Log"
        Me.btnviewlog.UseVisualStyleBackColor = True
        '
        'btnfileview
        '
        Me.btnfileview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnfileview.Location = New System.Drawing.Point(417, 53)
        Me.btnfileview.Name = "btnfileview"
        Me.btnfileview.Size = New System.Drawing.Size(32, 21)
        Me.btnfileview.TabIndex = 6
        Me.btnfileview.Text = "...."
        Me.btnfileview.UseVisualStyleBackColor = True
        '
        'txtFilepath
        '
        Me.txtFilepath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilepath.Location = New System.Drawing.Point(162, 53)
        Me.txtFilepath.Name = "txtFilepath"
        Me.txtFilepath.Size = New System.Drawing.Size(248, 21)
        Me.txtFilepath.TabIndex = 5
        '
        'chkIsFromFlashDisk
        '
        Me.chkIsFromFlashDisk.AutoSize = True
        Me.chkIsFromFlashDisk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsFromFlashDisk.Location = New System.Drawing.Point(56, 54)
        Me.chkIsFromFlashDisk.Name = "chkIsFromFlashDisk"
        Me.chkIsFromFlashDisk.Size = New System.Drawing.Size(97, 17)
        Me.chkIsFromFlashDisk.TabIndex = 4
        Me.chkIsFromFlashDisk.Text = "From Flash Disk"
        Me.chkIsFromFlashDisk.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Location = New System.Drawing.Point(394, 92)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(65, 23)
        Me.btnImport.TabIndex = 8
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(283, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "To"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(119, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "From"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.txtFileName)
        Me.TabPage2.Controls.Add(Me.btnRestore)
        Me.TabPage2.Controls.Add(Me.btnbackup)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(470, 145)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Backup/Restore Machine                        "
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(6, 118)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(127, 21)
        Me.txtFileName.TabIndex = 6
        Me.txtFileName.Visible = False
        '
        'btnRestore
        '
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Image = CType(resources.GetObject("btnRestore.Image"), System.Drawing.Image)
        Me.btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestore.Location = New System.Drawing.Point(356, 93)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(92, 26)
        Me.btnRestore.TabIndex = 4
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'btnbackup
        '
        Me.btnbackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbackup.Image = CType(resources.GetObject("btnbackup.Image"), System.Drawing.Image)
        Me.btnbackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbackup.Location = New System.Drawing.Point(259, 93)
        Me.btnbackup.Name = "btnbackup"
        Me.btnbackup.Size = New System.Drawing.Size(91, 26)
        Me.btnbackup.TabIndex = 3
        Me.btnbackup.Text = "Backup"
        Me.btnbackup.UseVisualStyleBackColor = True
        '
        'btnRemoveAdmin
        '
        Me.btnRemoveAdmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnRemoveAdmin.Controls.Add(Me.cmdDownloadLogTextFile)
        Me.btnRemoveAdmin.Controls.Add(Me.btnRemove)
        Me.btnRemoveAdmin.Controls.Add(Me.btnDeleteLog)
        Me.btnRemoveAdmin.Controls.Add(Me.btnUploadShortName)
        Me.btnRemoveAdmin.Location = New System.Drawing.Point(4, 22)
        Me.btnRemoveAdmin.Name = "btnRemoveAdmin"
        Me.btnRemoveAdmin.Padding = New System.Windows.Forms.Padding(3)
        Me.btnRemoveAdmin.Size = New System.Drawing.Size(470, 145)
        Me.btnRemoveAdmin.TabIndex = 2
        Me.btnRemoveAdmin.Text = "Miscellaneous                     "
        '
        'cmdDownloadLogTextFile
        '
        Me.cmdDownloadLogTextFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDownloadLogTextFile.Location = New System.Drawing.Point(222, 20)
        Me.cmdDownloadLogTextFile.Name = "cmdDownloadLogTextFile"
        Me.cmdDownloadLogTextFile.Size = New System.Drawing.Size(220, 26)
        Me.cmdDownloadLogTextFile.TabIndex = 3
        Me.cmdDownloadLogTextFile.Text = "Download Attendance Log to Text File"
        Me.cmdDownloadLogTextFile.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Location = New System.Drawing.Point(33, 102)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(137, 26)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "Remove Administrator"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnDeleteLog
        '
        Me.btnDeleteLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteLog.Location = New System.Drawing.Point(33, 62)
        Me.btnDeleteLog.Name = "btnDeleteLog"
        Me.btnDeleteLog.Size = New System.Drawing.Size(137, 26)
        Me.btnDeleteLog.TabIndex = 1
        Me.btnDeleteLog.Text = "Delete Logs"
        Me.btnDeleteLog.UseVisualStyleBackColor = True
        '
        'btnUploadShortName
        '
        Me.btnUploadShortName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadShortName.Location = New System.Drawing.Point(31, 20)
        Me.btnUploadShortName.Name = "btnUploadShortName"
        Me.btnUploadShortName.Size = New System.Drawing.Size(137, 26)
        Me.btnUploadShortName.TabIndex = 0
        Me.btnUploadShortName.Text = "Upload Employee Initial"
        Me.btnUploadShortName.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(166, 441)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 22
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolStripBackground
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.ToolStripSeparator3, Me.btnSave, Me.ToolStripSeparator5, Me.btnDelete, Me.ToolStripSeparator6, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(124, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(530, 55)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.btnSave.Text = "Save"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 55)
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
        Me.btnDelete.ToolTipText = "Delete"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 55)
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
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(110, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 24)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Disconnect"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(2, 446)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(100, 18)
        Me.lblMessage.TabIndex = 28
        Me.lblMessage.Text = "lblMessage"
        '
        'gbMachineInfo
        '
        Me.gbMachineInfo.Controls.Add(Me.grpCom)
        Me.gbMachineInfo.Controls.Add(Me.grpTCPIP)
        Me.gbMachineInfo.Controls.Add(Me.rbtTCPIP)
        Me.gbMachineInfo.Controls.Add(Me.Label1)
        Me.gbMachineInfo.Controls.Add(Me.Label3)
        Me.gbMachineInfo.Controls.Add(Me.rbtCom)
        Me.gbMachineInfo.Controls.Add(Me.txtDescription)
        Me.gbMachineInfo.Location = New System.Drawing.Point(155, 67)
        Me.gbMachineInfo.Name = "gbMachineInfo"
        Me.gbMachineInfo.Size = New System.Drawing.Size(474, 183)
        Me.gbMachineInfo.TabIndex = 30
        Me.gbMachineInfo.TabStop = False
        Me.gbMachineInfo.Text = "Machine Information"
        '
        'frm_IO_TimeRecorderUtilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(654, 474)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.gbMachineInfo)
        Me.Controls.Add(Me.FPFunctions)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblMessage)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_IO_TimeRecorderUtilities"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Recorder Utilities"
        Me.grpCom.ResumeLayout(False)
        Me.grpCom.PerformLayout()
        Me.grpTCPIP.ResumeLayout(False)
        Me.grpTCPIP.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FPFunctions.ResumeLayout(False)
        Me.Import.ResumeLayout(False)
        Me.Import.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.btnRemoveAdmin.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbMachineInfo.ResumeLayout(False)
        Me.gbMachineInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboComport As System.Windows.Forms.ComboBox
    Friend WithEvents rbtCom As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTCPIP As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboBudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIPadd As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents grpCom As System.Windows.Forms.GroupBox
    Friend WithEvents grpTCPIP As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents FPFunctions As System.Windows.Forms.TabControl
    Friend WithEvents Import As System.Windows.Forms.TabPage
    Friend WithEvents btnviewlog As System.Windows.Forms.Button
    Friend WithEvents btnfileview As System.Windows.Forms.Button
    Friend WithEvents txtFilepath As System.Windows.Forms.TextBox
    Friend WithEvents chkIsFromFlashDisk As System.Windows.Forms.CheckBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents btnbackup As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dt_ToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_FromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAdmin As System.Windows.Forms.TabPage
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnDeleteLog As System.Windows.Forms.Button
    Friend WithEvents btnUploadShortName As System.Windows.Forms.Button
    Friend WithEvents gbMachineInfo As System.Windows.Forms.GroupBox
    Friend WithEvents pbImportLog As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdDownloadLogTextFile As System.Windows.Forms.Button
    Friend WithEvents OpenDlg As New System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolDlg As New System.Windows.Forms.FolderBrowserDialog
End Class
