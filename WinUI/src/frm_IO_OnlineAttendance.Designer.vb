<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_IO_OnlineAttendance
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_IO_OnlineAttendance))
        Me.picStaff = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPressTime = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPressDate = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.pnlImage = New System.Windows.Forms.Panel()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.lblCurrentTime = New System.Windows.Forms.Label()
        Me.lblCurrentDate = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadOut = New System.Windows.Forms.RadioButton()
        Me.RadIn = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboDeviceType = New System.Windows.Forms.ComboBox()
        Me.lblDeviceName = New System.Windows.Forms.Label()
        Me.cboDeviceName = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlDevicename = New System.Windows.Forms.Panel()
        Me.txtEnrollNumber = New System.Windows.Forms.TextBox()
        Me.lblEnrollNumber = New System.Windows.Forms.Label()
        Me.cmdAttendance = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.picStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlImage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlDevicename.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'picStaff
        '
        Me.picStaff.Image = CType(resources.GetObject("picStaff.Image"), System.Drawing.Image)
        Me.picStaff.Location = New System.Drawing.Point(4, 4)
        Me.picStaff.Name = "picStaff"
        Me.picStaff.Size = New System.Drawing.Size(112, 119)
        Me.picStaff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStaff.TabIndex = 0
        Me.picStaff.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(159, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(243, 21)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(67, 14)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Alex Morgan"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(158, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Press Time"
        '
        'lblPressTime
        '
        Me.lblPressTime.AutoSize = True
        Me.lblPressTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPressTime.Location = New System.Drawing.Point(243, 50)
        Me.lblPressTime.Name = "lblPressTime"
        Me.lblPressTime.Size = New System.Drawing.Size(67, 15)
        Me.lblPressTime.TabIndex = 4
        Me.lblPressTime.Text = "09:00 AM"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(158, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Press Mode"
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMode.Location = New System.Drawing.Point(243, 78)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(20, 14)
        Me.lblMode.TabIndex = 6
        Me.lblMode.Text = "IN"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblPressDate)
        Me.GroupBox1.Controls.Add(Me.txtMessage)
        Me.GroupBox1.Controls.Add(Me.pnlImage)
        Me.GroupBox1.Controls.Add(Me.lblMode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.lblPressTime)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 179)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'lblPressDate
        '
        Me.lblPressDate.AutoSize = True
        Me.lblPressDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPressDate.Location = New System.Drawing.Point(325, 50)
        Me.lblPressDate.Name = "lblPressDate"
        Me.lblPressDate.Size = New System.Drawing.Size(67, 15)
        Me.lblPressDate.TabIndex = 9
        Me.lblPressDate.Text = "09:00 AM"
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.Info
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.Location = New System.Drawing.Point(161, 104)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(364, 66)
        Me.txtMessage.TabIndex = 8
        Me.txtMessage.Visible = False
        '
        'pnlImage
        '
        Me.pnlImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImage.Controls.Add(Me.picStaff)
        Me.pnlImage.Location = New System.Drawing.Point(18, 20)
        Me.pnlImage.Name = "pnlImage"
        Me.pnlImage.Size = New System.Drawing.Size(122, 128)
        Me.pnlImage.TabIndex = 7
        '
        'btnConnect
        '
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Location = New System.Drawing.Point(457, 21)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(87, 24)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'lblCurrentTime
        '
        Me.lblCurrentTime.AutoSize = True
        Me.lblCurrentTime.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTime.Location = New System.Drawing.Point(206, 9)
        Me.lblCurrentTime.Name = "lblCurrentTime"
        Me.lblCurrentTime.Size = New System.Drawing.Size(138, 33)
        Me.lblCurrentTime.TabIndex = 45
        Me.lblCurrentTime.Text = "09:00 AM"
        '
        'lblCurrentDate
        '
        Me.lblCurrentDate.AutoSize = True
        Me.lblCurrentDate.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentDate.Location = New System.Drawing.Point(3, 9)
        Me.lblCurrentDate.Name = "lblCurrentDate"
        Me.lblCurrentDate.Size = New System.Drawing.Size(181, 33)
        Me.lblCurrentDate.TabIndex = 44
        Me.lblCurrentDate.Text = "Oct 15, 2008"
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(13, 341)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(547, 18)
        Me.lblStatus.TabIndex = 46
        Me.lblStatus.Text = "Status Bar"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadOut)
        Me.GroupBox2.Controls.Add(Me.RadIn)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(5, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(123, 35)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'RadOut
        '
        Me.RadOut.AutoSize = True
        Me.RadOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadOut.Location = New System.Drawing.Point(69, 13)
        Me.RadOut.Name = "RadOut"
        Me.RadOut.Size = New System.Drawing.Size(42, 17)
        Me.RadOut.TabIndex = 1
        Me.RadOut.TabStop = True
        Me.RadOut.Text = "Out"
        Me.RadOut.UseVisualStyleBackColor = True
        '
        'RadIn
        '
        Me.RadIn.AutoSize = True
        Me.RadIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadIn.Location = New System.Drawing.Point(17, 13)
        Me.RadIn.Name = "RadIn"
        Me.RadIn.Size = New System.Drawing.Size(34, 17)
        Me.RadIn.TabIndex = 0
        Me.RadIn.TabStop = True
        Me.RadIn.Text = "In"
        Me.RadIn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Device Type"
        '
        'cboDeviceType
        '
        Me.cboDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDeviceType.FormattingEnabled = True
        Me.cboDeviceType.Items.AddRange(New Object() {"Time Recorder", "USB Scanner"})
        Me.cboDeviceType.Location = New System.Drawing.Point(-1, -1)
        Me.cboDeviceType.Name = "cboDeviceType"
        Me.cboDeviceType.Size = New System.Drawing.Size(124, 21)
        Me.cboDeviceType.TabIndex = 0
        '
        'lblDeviceName
        '
        Me.lblDeviceName.AutoSize = True
        Me.lblDeviceName.Location = New System.Drawing.Point(213, 87)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(69, 13)
        Me.lblDeviceName.TabIndex = 4
        Me.lblDeviceName.Text = "Device Name"
        '
        'cboDeviceName
        '
        Me.cboDeviceName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboDeviceName.FormattingEnabled = True
        Me.cboDeviceName.Location = New System.Drawing.Point(-1, -1)
        Me.cboDeviceName.Name = "cboDeviceName"
        Me.cboDeviceName.Size = New System.Drawing.Size(138, 21)
        Me.cboDeviceName.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cboDeviceType)
        Me.Panel2.Location = New System.Drawing.Point(80, 82)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 21)
        Me.Panel2.TabIndex = 1
        Me.Panel2.TabStop = True
        '
        'pnlDevicename
        '
        Me.pnlDevicename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDevicename.Controls.Add(Me.cboDeviceName)
        Me.pnlDevicename.Location = New System.Drawing.Point(293, 82)
        Me.pnlDevicename.Name = "pnlDevicename"
        Me.pnlDevicename.Size = New System.Drawing.Size(138, 21)
        Me.pnlDevicename.TabIndex = 2
        Me.pnlDevicename.TabStop = True
        '
        'txtEnrollNumber
        '
        Me.txtEnrollNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEnrollNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEnrollNumber.Location = New System.Drawing.Point(233, 129)
        Me.txtEnrollNumber.Name = "txtEnrollNumber"
        Me.txtEnrollNumber.Size = New System.Drawing.Size(109, 21)
        Me.txtEnrollNumber.TabIndex = 0
        '
        'lblEnrollNumber
        '
        Me.lblEnrollNumber.AutoSize = True
        Me.lblEnrollNumber.Location = New System.Drawing.Point(155, 132)
        Me.lblEnrollNumber.Name = "lblEnrollNumber"
        Me.lblEnrollNumber.Size = New System.Drawing.Size(73, 13)
        Me.lblEnrollNumber.TabIndex = 81
        Me.lblEnrollNumber.Text = "Enroll Number"
        '
        'cmdAttendance
        '
        Me.cmdAttendance.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAttendance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAttendance.Location = New System.Drawing.Point(361, 128)
        Me.cmdAttendance.Name = "cmdAttendance"
        Me.cmdAttendance.Size = New System.Drawing.Size(87, 24)
        Me.cmdAttendance.TabIndex = 1
        Me.cmdAttendance.Text = "Attendance"
        Me.cmdAttendance.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(462, 128)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(87, 24)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.ToolStripBackground
        Me.Panel1.Controls.Add(Me.lblCurrentTime)
        Me.Panel1.Controls.Add(Me.lblCurrentDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(562, 56)
        Me.Panel1.TabIndex = 83
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnConnect)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 59)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(552, 59)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'frm_IO_OnlineAttendance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.Settings.FormBackGround
        Me.ClientSize = New System.Drawing.Size(562, 362)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdAttendance)
        Me.Controls.Add(Me.txtEnrollNumber)
        Me.Controls.Add(Me.lblEnrollNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDeviceName)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlDevicename)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_IO_OnlineAttendance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Online Attendance"
        CType(Me.picStaff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlImage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlDevicename.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picStaff As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPressTime As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents lblCurrentTime As System.Windows.Forms.Label
    Friend WithEvents lblCurrentDate As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnlImage As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadIn As System.Windows.Forms.RadioButton
    Friend WithEvents RadOut As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeviceName As System.Windows.Forms.Label
    Friend WithEvents cboDeviceName As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlDevicename As System.Windows.Forms.Panel
    Friend WithEvents txtEnrollNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblEnrollNumber As System.Windows.Forms.Label
    Friend WithEvents cmdAttendance As System.Windows.Forms.Button
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPressDate As System.Windows.Forms.Label

End Class
