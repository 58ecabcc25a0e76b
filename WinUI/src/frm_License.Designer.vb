<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_License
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtReferenceNo = New System.Windows.Forms.TextBox
        Me.cmdTry = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdActivate = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pictureBoxProgress = New System.Windows.Forms.PictureBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SerialKey1TextBox = New System.Windows.Forms.TextBox
        Me.SerialKey2TextBox = New System.Windows.Forms.TextBox
        Me.SerialKey4TextBox = New System.Windows.Forms.TextBox
        Me.SerialKey3TextBox = New System.Windows.Forms.TextBox
        Me.SerialKey5TextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pictureBoxProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Customer Reference Number :"
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceNo.Location = New System.Drawing.Point(162, 9)
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(144, 20)
        Me.txtReferenceNo.TabIndex = 0
        '
        'cmdTry
        '
        Me.cmdTry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTry.Location = New System.Drawing.Point(286, 12)
        Me.cmdTry.Name = "cmdTry"
        Me.cmdTry.Size = New System.Drawing.Size(62, 23)
        Me.cmdTry.TabIndex = 1
        Me.cmdTry.Text = "Try"
        Me.cmdTry.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(353, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(62, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdActivate
        '
        Me.cmdActivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdActivate.Location = New System.Drawing.Point(219, 12)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(62, 23)
        Me.cmdActivate.TabIndex = 0
        Me.cmdActivate.Text = "Activate"
        Me.cmdActivate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.cmdActivate)
        Me.Panel1.Controls.Add(Me.cmdTry)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Location = New System.Drawing.Point(12, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 47)
        Me.Panel1.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pictureBoxProgress)
        Me.Panel2.Location = New System.Drawing.Point(7, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(179, 13)
        Me.Panel2.TabIndex = 24
        '
        'pictureBoxProgress
        '
        Me.pictureBoxProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictureBoxProgress.Image = Global.WinUI.My.Resources.Resources.LoadingAnimation
        Me.pictureBoxProgress.Location = New System.Drawing.Point(-10, -10)
        Me.pictureBoxProgress.Name = "pictureBoxProgress"
        Me.pictureBoxProgress.Size = New System.Drawing.Size(202, 33)
        Me.pictureBoxProgress.TabIndex = 23
        Me.pictureBoxProgress.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMessage.Location = New System.Drawing.Point(16, 103)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(0, 13)
        Me.lblMessage.TabIndex = 24
        '
        'SerialKey1TextBox
        '
        Me.SerialKey1TextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialKey1TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialKey1TextBox.Location = New System.Drawing.Point(162, 35)
        Me.SerialKey1TextBox.MaxLength = 30
        Me.SerialKey1TextBox.Name = "SerialKey1TextBox"
        Me.SerialKey1TextBox.Size = New System.Drawing.Size(59, 20)
        Me.SerialKey1TextBox.TabIndex = 1
        '
        'SerialKey2TextBox
        '
        Me.SerialKey2TextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialKey2TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialKey2TextBox.Location = New System.Drawing.Point(228, 35)
        Me.SerialKey2TextBox.MaxLength = 25
        Me.SerialKey2TextBox.Name = "SerialKey2TextBox"
        Me.SerialKey2TextBox.Size = New System.Drawing.Size(59, 20)
        Me.SerialKey2TextBox.TabIndex = 2
        '
        'SerialKey4TextBox
        '
        Me.SerialKey4TextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialKey4TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialKey4TextBox.Location = New System.Drawing.Point(360, 35)
        Me.SerialKey4TextBox.MaxLength = 25
        Me.SerialKey4TextBox.Name = "SerialKey4TextBox"
        Me.SerialKey4TextBox.Size = New System.Drawing.Size(59, 20)
        Me.SerialKey4TextBox.TabIndex = 4
        '
        'SerialKey3TextBox
        '
        Me.SerialKey3TextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialKey3TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialKey3TextBox.Location = New System.Drawing.Point(294, 35)
        Me.SerialKey3TextBox.MaxLength = 25
        Me.SerialKey3TextBox.Name = "SerialKey3TextBox"
        Me.SerialKey3TextBox.Size = New System.Drawing.Size(59, 20)
        Me.SerialKey3TextBox.TabIndex = 3
        '
        'SerialKey5TextBox
        '
        Me.SerialKey5TextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialKey5TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SerialKey5TextBox.Location = New System.Drawing.Point(426, 35)
        Me.SerialKey5TextBox.MaxLength = 5
        Me.SerialKey5TextBox.Name = "SerialKey5TextBox"
        Me.SerialKey5TextBox.Size = New System.Drawing.Size(59, 20)
        Me.SerialKey5TextBox.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(218, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 19)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(284, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 19)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(350, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 19)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(416, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 19)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Location = New System.Drawing.Point(99, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Serial No. :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(415, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Version 1.0.2"
        '
        'frm_License
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Global.WinUI.My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(497, 137)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.SerialKey5TextBox)
        Me.Controls.Add(Me.SerialKey4TextBox)
        Me.Controls.Add(Me.SerialKey3TextBox)
        Me.Controls.Add(Me.SerialKey2TextBox)
        Me.Controls.Add(Me.SerialKey1TextBox)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtReferenceNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_License"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.pictureBoxProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdTry As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdActivate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxProgress As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents SerialKey1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
