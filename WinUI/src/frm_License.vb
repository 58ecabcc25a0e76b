''' <summary>
''' Runs a licence activation dialog where the user enters a customer reference number and a
''' 25-character serial key split across five 5-character boxes. On Activate, the processor id is
''' optionally fetched from a remote matching service over .NET Remoting. The key is then checked by
''' Check_SerialKey, which fills objLicenseInfo on success, and that info is saved through
''' objRegister.UpdateLicense before the form closes. Callers open it through RegisterFormOpen,
''' which shows the form modally and returns objLicenseInfo once it closes. The ext flag picks
''' extend mode, which shows the current licence, or first-run mode, where Cancel ends the whole
''' program.
''' </summary>
Public Class frm_License
#Region "Delegates and Events"
    ''' <summary>
    ''' Signature for MyFormClose; IsClose tells PictureVisible whether to close the form after
    ''' hiding the progress picture.
    ''' </summary>
    Public Delegate Sub CloseForm(ByVal IsClose As Boolean)
#End Region
#Region "Declaration"
    Private SystemConfig As New CommonInfo.General.SystemConfigurationInfo
    Private objLicenseInfo As New CommonInfo.General.LicenseInfo
    Private MD5 As New Operational.Register.MD5
    Private objDACrypto As New Operational.Cryptography.DACrypto
    ''' <summary>
    ''' Built when the form is constructed, so it receives the values SubMain.ProcessorID and
    ''' SubMain.Global_UserID hold at that moment; UpdateLicense is given the current values again
    ''' at activation time.
    ''' </summary>
    Private objRegister As New BLGeneral.Register.Register(SubMain.ProcessorID, SubMain.Global_UserID)
    Private objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
    ''' <summary>
    ''' True opens the form in extend mode (current licence shown, Try disabled, Cancel only closes
    ''' the form); False is first-run mode.
    ''' </summary>
    Private ext As Boolean = False
    ''' <summary>
    ''' Decrypted processor id taken from the matching service's configuration table and fed into
    ''' Check_SerialKey; it stays Nothing when UsedService is off or the service returns no rows.
    ''' </summary>
    Private ProcessorId As String
    Private _MachineName As String = ""
    Public MyForm As frm_License
    Private objEventLog As New BLGeneral.EventLogs.EventLog
    ''' <summary>
    ''' Set to PictureVisible by both constructors, so code holding the form can hide the progress
    ''' picture and optionally close the form through the delegate.
    ''' </summary>
    Public MyFormClose As CloseForm
    Dim chanTcp As System.Runtime.Remoting.Channels.IChannel
    ''' <summary>
    ''' Remoting proxy to the matching service, created in ActivateButton_Click each time Activate
    ''' is pressed with UsedService on.
    ''' </summary>
    Dim IService As IGWTServices.IGWTService
    Dim str As String = ""
#End Region
#Region "Constructors and Destructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MyFormClose = AddressOf PictureVisible

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal ext As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MyFormClose = AddressOf PictureVisible
        ' Add any initialization after the InitializeComponent() call.
        Me.ext = ext
    End Sub
#End Region

#Region "Functions and Subroutines"
    Private Sub frm_License_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub frm_License_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Hides the progress picture, then fills the fields according to the mode chosen in the
    ''' constructor.
    ''' </summary>
    Private Sub frm_License_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pictureBoxProgress.Visible = False
        pictureBoxProgress.Refresh()
        If ext Then
            txtReferenceNo.Text = objAppOption.GetApplicationOptionByKeyName("CustomerReferenceNo", SubMain.Global_UserID)
            If txtReferenceNo.Text.Trim <> "" Then
                Dim LicenseDay As String = ""
                LicenseDay = objAppOption.GetApplicationOptionByKeyName("LicensedDay", SubMain.Global_UserID)

                ' A LicensedDay option of "0" means no day limit, matching the 0 check in
                ' Check_SerialKey; for example 50 employees and "0" reads "valid for 50 employees
                ' and unlimited licensed days."
                If LicenseDay = "0" Then
                    lblMessage.Text = "Your license is valid for " & objAppOption.GetApplicationOptionByKeyName("LicensedEmployee", SubMain.Global_UserID) & " employees and unlimited licensed days."

                Else
                    lblMessage.Text = "Your license is valid for " & objAppOption.GetApplicationOptionByKeyName("LicensedEmployee", SubMain.Global_UserID) & " employees and " & LicenseDay & " licensed days."
                End If

            Else
                lblMessage.Text = ""
            End If
            ' The Try button is only available in first-run mode.
            cmdTry.Enabled = False
        Else
            txtReferenceNo.Text = ""
            lblMessage.Text = ""
            cmdTry.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Order of work: resolve the processor id, check that all inputs are filled, validate the key,
    ''' save the licence, then close; every failure exits early and leaves the dialog open.
    ''' </summary>
    Private Sub ActivateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdActivate.Click
        ' The UsedService app setting decides whether the processor id comes from the remote
        ' matching service.
        Dim blnUsedService As Boolean = CType(System.Configuration.ConfigurationManager.AppSettings("UsedService"), Boolean)
        If blnUsedService = True Then
            Try
                chanTcp = New System.Runtime.Remoting.Channels.Tcp.TcpChannel
                ' Registers the channel only when none is registered yet, so a second click on
                ' Activate does not try to register another channel.
                If System.Runtime.Remoting.Channels.ChannelServices.RegisteredChannels.Length < 1 Then
                    System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(chanTcp, False)
                End If
                ' Activator.GetObject only builds a proxy, so an unreachable service normally
                ' surfaces at the SystemConfiguration call below rather than here; host, port 7500
                ' and endpoint name must match the service's registration.
                IService = CType(Activator.GetObject(GetType(IGWTServices.IGWTService), "tcp://" & BLDevice.MachineName.Name & ":7500/GWTServiceFPProcess"), IGWTServices.IGWTService)
            Catch ex As Exception
                MessageBox.Show("Matching Server Service must be running.")
                Exit Sub
            End Try
            Dim tblResult As New DataTable
            Try
                ' On failure a message is shown but execution continues with the empty table, so
                ' ProcessorId keeps its previous value.
                tblResult = IService.SystemConfiguration()
            Catch ex As Exception
                MessageBox.Show("Matching Server Database connection is fail.", "Time Attendance", MessageBoxButtons.OK)
            End Try
            If tblResult.Rows.Count <> 0 Then
                Dim DACryto As New Operational.Cryptography.DACrypto()
                ' Only the first row is read; its ProcessorId column is stored encrypted and is
                ' decrypted with DACrypto.
                ProcessorId = DACryto.Decrypt(tblResult.Rows(0)("ProcessorId"))
            End If
        Else
            ' Without the service, the global processor id is cleared before UpdateLicense
            ' receives it; the ProcessorId field is left as it is.
            SubMain.ProcessorID = ""
        End If

        If txtReferenceNo.Text.Trim = "" Then
            MsgBox("Please enter Customer Reference Number.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            txtReferenceNo.Focus()
            Exit Sub
        End If
        ' Each empty box takes focus in turn, so the last empty box ends up focused; for example,
        ' with boxes 2 and 4 empty, box 4 gets focus.
        If SerialKey1TextBox.Text.Trim = "" Or SerialKey2TextBox.Text.Trim = "" Or SerialKey3TextBox.Text.Trim = "" Or SerialKey4TextBox.Text.Trim = "" Or SerialKey5TextBox.Text.Trim = "" Then
            MsgBox("Please enter Serial Key.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            If SerialKey1TextBox.Text.Trim = "" Then
                SerialKey1TextBox.Focus()
            End If
            If SerialKey2TextBox.Text.Trim = "" Then
                SerialKey2TextBox.Focus()
            End If
            If SerialKey3TextBox.Text.Trim = "" Then
                SerialKey3TextBox.Focus()
            End If
            If SerialKey4TextBox.Text.Trim = "" Then
                SerialKey4TextBox.Focus()
            End If
            If SerialKey5TextBox.Text.Trim = "" Then
                SerialKey5TextBox.Focus()
            End If

            Exit Sub
        End If
        Dim result As Boolean
        Try
            ' The five boxes are joined into one key; Check_SerialKey needs at least 25
            ' characters, and a shorter key makes its Substring calls throw, which it catches and
            ' reports as a failed check.
            result = Check_SerialKey(txtReferenceNo.Text.Trim, ProcessorId, SerialKey1TextBox.Text.Trim & _
                              SerialKey2TextBox.Text.Trim & _
                              SerialKey3TextBox.Text.Trim & _
                              SerialKey4TextBox.Text.Trim & _
                              SerialKey5TextBox.Text.Trim)

            If result = True Then
                ' UpdateLicense receives SubMain.ProcessorID, while validation above used the
                ' ProcessorId field; a False result keeps the dialog open.
                If objRegister.UpdateLicense(objLicenseInfo, SubMain.ProcessorID, SubMain.Global_UserID) = False Then
                    MsgBox("Invalid License Key", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If


                MsgBox("Activate successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            Else
                MsgBox("Invalid customer reference number.  Please contact your software vendor.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If


            ' Reached only after both the key check and the licence update succeed.
            Me.Close()
        Catch ex As Exception
            ' Exceptions from validation or the licence update are written to the event log and
            ' shown, and the dialog stays open.
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Errors, Date.Now, Me.Text, "An error occurs during activation. " & ex.Message, ex.Message)
            MsgBox("An error occurs during activation.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Target of MyFormClose: hides the progress picture and closes the form only when IsClose is
    ''' True.
    ''' </summary>
    Public Sub PictureVisible(ByVal IsClose As Boolean)
        pictureBoxProgress.Visible = False
        pictureBoxProgress.Refresh()
        If IsClose Then
            Me.Close()
        End If
    End Sub

   
    ''' <summary>
    ''' In first-run mode End stops the whole program at once rather than returning from ShowDialog,
    ''' so the app cannot continue unlicensed through Cancel.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        If ext Then
            Me.Close()
        Else
            End
        End If

    End Sub
    ''' <summary>
    ''' Closes without validating; RegisterFormOpen then returns whatever objLicenseInfo holds, the
    ''' initial empty instance if no activation was attempted.
    ''' </summary>
    Private Sub TryButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTry.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Blocks until the dialog closes, then hands back the licence filled by a successful
    ''' Check_SerialKey.
    ''' </summary>
    Public Function RegisterFormOpen() As CommonInfo.General.LicenseInfo
        Me.ShowDialog()
        Return objLicenseInfo
    End Function
    ''' <summary>
    ''' Key layout: characters 0–14 are a check value, 15–19 encode licensed days and 20–24 licensed
    ''' employees. The key is valid when EncryptKey of reference number, processor id and both
    ''' segments equals the check value.
    ''' </summary>
    Private Function Check_SerialKey(ByVal _CustomerReferenceNo As String, ByVal _ProcessorID As String, ByVal SerialKey As String) As Boolean
        Try
            Dim SerialNo As String = ""
            Dim GeneratorKey As String = ""
            Dim RecordLicensedEmployee As Integer
            Dim RecordLicensedDay As Integer
            GeneratorKey = objDACrypto.EncryptKey(_CustomerReferenceNo & _ProcessorID & SerialKey.Substring(15, 5) & SerialKey.Substring(20, 5))
            SerialNo = SerialKey.Substring(0, 15)
            ' Each 5-character segment is turned into a hex string by EncryptCharToHex and parsed
            ' as base 16 to get the count.
            RecordLicensedEmployee = Convert.ToInt64(objDACrypto.EncryptCharToHex(SerialKey.Substring(20, 5)), 16)
            RecordLicensedDay = Convert.ToInt64(objDACrypto.EncryptCharToHex(SerialKey.Substring(15, 5)), 16)
            ' Only an exact match with the generated key fills the licence.
            If SerialNo <> Nothing AndAlso SerialNo = GeneratorKey Then
                objLicenseInfo.LicensedEmployee = CType(RecordLicensedEmployee, Integer)
                objLicenseInfo.CustomerReferenceNo = _CustomerReferenceNo
                objLicenseInfo.ServerName = _MachineName
                objLicenseInfo.LicensedDay = CType(RecordLicensedDay, Integer)
                ' A day count of 0 marks an unlimited-day licence, which Load later shows as
                ' unlimited licensed days.
                If RecordLicensedDay = 0 Then
                    objLicenseInfo.LicensedStatus = "UnlimitedDayLicense"
                End If
                ' The stored SerialKey is not the typed key. It is regenerated by KeyGenerate from
                ' the reference number, the processor id, the hex of both segments and then the
                ' two hex segments separated by dashes.
                objLicenseInfo.SerialKey = objDACrypto.KeyGenerate(_CustomerReferenceNo & _ProcessorID & objDACrypto.EncryptCharToHex(SerialKey.Substring(15, 5)) & objDACrypto.EncryptCharToHex(SerialKey.Substring(20, 5)) & "-" & objDACrypto.EncryptCharToHex(SerialKey.Substring(15, 5)) & "-" & objDACrypto.EncryptCharToHex(SerialKey.Substring(20, 5)))
                Return True 'Valid SerialKey
            End If
            ' On a mismatch or exception the licence is replaced with a fresh instance, so the
            ' caller never receives a partly filled one.
            objLicenseInfo = New CommonInfo.General.LicenseInfo
            Return False
        Catch ex As Exception
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Errors, Date.Now, Me.Text, "Error In offline activation. " & ex.Message, ex.Message)
            objLicenseInfo = New CommonInfo.General.LicenseInfo
            Return False
        End Try
    End Function

    Private Sub SerialKey1TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey1TextBox.KeyDown
        ' Each box passes its own index to PasteStr, so pasting into box n fills boxes from n
        ' onward.
        Dim str As String = My.Computer.Clipboard.GetText  ' text from clipboard
        If e.KeyCode = Keys.V AndAlso e.Control Then       ' If ctrl+V detected
            str = RemoveInvalidChars(str)                  ' Removing unwanted chars
            PasteStr(str, 1)                               ' Pasting str to textboxes
        End If
    End Sub

    Private Sub SerialKey2TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey2TextBox.KeyDown
        Dim str As String = My.Computer.Clipboard.GetText  ' text from clipboard
        If e.KeyCode = Keys.V AndAlso e.Control Then       ' If ctrl+V detected
            str = RemoveInvalidChars(str)                  ' Removing unwanted chars
            PasteStr(str, 2)                               ' Pasting str to textboxes
        End If
    End Sub

    Private Sub SerialKey3TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey3TextBox.KeyDown
        Dim str As String = My.Computer.Clipboard.GetText  ' text from clipboard
        If e.KeyCode = Keys.V AndAlso e.Control Then       ' If ctrl+V detected
            str = RemoveInvalidChars(str)
            PasteStr(str, 3)
        End If
    End Sub

    Private Sub SerialKey4TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey4TextBox.KeyDown
        Dim str As String = My.Computer.Clipboard.GetText  ' text from clipboard
        If e.KeyCode = Keys.V AndAlso e.Control Then       ' If ctrl+V detected
            str = RemoveInvalidChars(str)
            PasteStr(str, 4)
        End If
    End Sub

    Private Sub SerialKey5TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey5TextBox.KeyDown
        Dim str As String = My.Computer.Clipboard.GetText  ' text from clipboard
        If e.KeyCode = Keys.V AndAlso e.Control Then       ' If ctrl+V detected
            str = RemoveInvalidChars(str)
            PasteStr(str, 5)
        End If
    End Sub

    Private Sub SerialKey1TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey1TextBox.KeyUp
        ' Auto-advance: after an alphanumeric key, once the box holds 5 characters, its MaxLength
        ' is capped at 5 and focus moves to the next box.
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", Chr(e.KeyValue)) > 0 Then
            If SerialKey1TextBox.Text.Length >= 5 Then
                SerialKey1TextBox.MaxLength = 5
                SerialKey2TextBox.Focus()
            End If
        End If
    End Sub

    Private Sub SerialKey2TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey2TextBox.KeyUp
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", Chr(e.KeyValue)) > 0 Then
            If SerialKey2TextBox.Text.Length >= 5 Then
                SerialKey2TextBox.MaxLength = 5
                SerialKey3TextBox.Focus()
            End If
        End If
    End Sub

    Private Sub SerialKey3TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey3TextBox.KeyUp
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", Chr(e.KeyValue)) > 0 Then
            If SerialKey3TextBox.Text.Length >= 5 Then
                SerialKey3TextBox.MaxLength = 5
                SerialKey4TextBox.Focus()
            End If
        End If
    End Sub

    Private Sub SerialKey4TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey4TextBox.KeyUp
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", Chr(e.KeyValue)) > 0 Then
            If SerialKey4TextBox.Text.Length >= 5 Then
                SerialKey4TextBox.MaxLength = 5
                SerialKey5TextBox.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The last box only caps its length; there is no box to advance to.
    ''' </summary>
    Private Sub SerialKey5TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialKey5TextBox.KeyUp
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", Chr(e.KeyValue)) > 0 Then
            If SerialKey5TextBox.Text.Length >= 5 Then
                SerialKey5TextBox.MaxLength = 5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by all five boxes: any typed character that is not a letter, digit or backspace
    ''' (Chr(8)) is discarded.
    ''' </summary>
    Private Sub SerialKeyTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SerialKey1TextBox.KeyPress, SerialKey2TextBox.KeyPress, SerialKey3TextBox.KeyPress, SerialKey4TextBox.KeyPress, SerialKey5TextBox.KeyPress
        If InStr("0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ" & Chr(8), e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Strips the separators a copied key may contain, so "ABCDE-FGHIJ" becomes "ABCDEFGHIJ"; other
    ''' characters are kept.
    ''' </summary>
    Private Function RemoveInvalidChars(ByVal parstr As String) As String
        parstr = parstr.Replace("-", "")
        parstr = parstr.Replace(".", "")
        parstr = parstr.Replace(" ", "")
        Return parstr
    End Function

    ''' <summary>
    ''' Splits the text into five 5-character chunks, so 12 characters give "ABCDE", "FGHIJ", "KL",
    ''' "", "". The chunks are then written from box tindex onward. Empty chunks leave a box
    ''' unchanged, and chunks past box 5 are dropped; for example, a 25-character paste into box 4
    ''' fills only boxes 4 and 5 with its first 10 characters.
    ''' </summary>
    Private Sub PasteStr(ByVal parstr As String, ByVal tindex As Integer)
        Dim s As Integer
        Dim strarr(4) As String
        For s = 0 To 4
            If parstr.Length <= s * 5 Then
                strarr(s) = ""
            ElseIf parstr.Length >= (s + 1) * 5 Then
                strarr(s) = parstr.Substring(s * 5, 5)
            Else
                strarr(s) = parstr.Substring(s * 5)
            End If
        Next
        Select Case tindex
            Case 1
                If strarr(0).Length > 0 Then SerialKey1TextBox.Text = strarr(0)
                If strarr(1).Length > 0 Then SerialKey2TextBox.Text = strarr(1)
                If strarr(2).Length > 0 Then SerialKey3TextBox.Text = strarr(2)
                If strarr(3).Length > 0 Then SerialKey4TextBox.Text = strarr(3)
                If strarr(4).Length > 0 Then SerialKey5TextBox.Text = strarr(4)
            Case 2
                If strarr(0).Length > 0 Then SerialKey2TextBox.Text = strarr(0)
                If strarr(1).Length > 0 Then SerialKey3TextBox.Text = strarr(1)
                If strarr(2).Length > 0 Then SerialKey4TextBox.Text = strarr(2)
                If strarr(3).Length > 0 Then SerialKey5TextBox.Text = strarr(3)
            Case 3
                If strarr(0).Length > 0 Then SerialKey3TextBox.Text = strarr(0)
                If strarr(1).Length > 0 Then SerialKey4TextBox.Text = strarr(1)
                If strarr(2).Length > 0 Then SerialKey5TextBox.Text = strarr(2)
            Case 4
                If strarr(0).Length > 0 Then SerialKey4TextBox.Text = strarr(0)
                If strarr(1).Length > 0 Then SerialKey5TextBox.Text = strarr(1)
            Case 5
                If strarr(0).Length > 0 Then SerialKey5TextBox.Text = strarr(0)
        End Select
    End Sub
#End Region

End Class
