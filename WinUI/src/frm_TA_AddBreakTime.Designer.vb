<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TA_AddBreakTime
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
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpBreakOut = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpBreakIn = New System.Windows.Forms.DateTimePicker
        Me.chkInclude = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(94, 12)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(190, 21)
        Me.txtDescription.TabIndex = 121
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label7.Location = New System.Drawing.Point(12, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 22)
        Me.Label7.TabIndex = 120
        Me.Label7.Text = "Description"
        '
        'dtpBreakOut
        '
        Me.dtpBreakOut.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpBreakOut.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpBreakOut.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpBreakOut.Format = My.MySettings.Default.dtpFormat
        Me.dtpBreakOut.Location = New System.Drawing.Point(94, 51)
        Me.dtpBreakOut.Name = "dtpBreakOut"
        Me.dtpBreakOut.ShowUpDown = True
        Me.dtpBreakOut.Size = New System.Drawing.Size(70, 21)
        Me.dtpBreakOut.TabIndex = 122
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 22)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Break Out"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Location = New System.Drawing.Point(12, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Break In"
        '
        'dtpBreakIn
        '
        Me.dtpBreakIn.CustomFormat = My.MySettings.Default.dtpTimeCustomFormat
        Me.dtpBreakIn.DataBindings.Add(New System.Windows.Forms.Binding("CustomFormat", My.MySettings.Default, "dtpTimeCustomFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpBreakIn.DataBindings.Add(New System.Windows.Forms.Binding("Format", My.MySettings.Default, "dtpFormat", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpBreakIn.Format = My.MySettings.Default.dtpFormat
        Me.dtpBreakIn.Location = New System.Drawing.Point(94, 90)
        Me.dtpBreakIn.Name = "dtpBreakIn"
        Me.dtpBreakIn.ShowUpDown = True
        Me.dtpBreakIn.Size = New System.Drawing.Size(70, 21)
        Me.dtpBreakIn.TabIndex = 124
        '
        'chkInclude
        '
        Me.chkInclude.AutoSize = True
        Me.chkInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInclude.Location = New System.Drawing.Point(15, 126)
        Me.chkInclude.Name = "chkInclude"
        Me.chkInclude.Size = New System.Drawing.Size(139, 17)
        Me.chkInclude.TabIndex = 127
        Me.chkInclude.Text = "Include In Working Hour"
        Me.chkInclude.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(151, 153)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 24)
        Me.btnOK.TabIndex = 128
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(221, 153)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(63, 24)
        Me.btnCancel.TabIndex = 129
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm_TA_AddBreakTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(296, 191)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkInclude)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpBreakIn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpBreakOut)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label7)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_TA_AddBreakTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Break Time"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpBreakOut As System.Windows.Forms.DateTimePicker
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpBreakIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkInclude As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
