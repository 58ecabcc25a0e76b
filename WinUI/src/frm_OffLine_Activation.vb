''' <summary>
''' Collects an offline activation for a customer reference number and hands the resulting license
''' data back to the caller. OpenOfflineRegistration stores the reference number, resets
''' objLicenseInfo and shows the form modally; the form's Load handler resets it again. cmdOk_Click
''' either fills objLicenseInfo or replaces it with an empty instance, then closes the form, so
''' control returns to OpenOfflineRegistration, which returns whatever objLicenseInfo holds. Cancel
''' closes without touching it, so the caller gets the empty instance.
''' </summary>
Public Class frm_OffLine_Activation
    Private _CustomerReferenceNo As String = ""
    Private _ProcessorId As String
    Private _MachineName As String = ""
    Private _Status As Integer
    Private objRegister As New BLGeneral.Register.Register(ProcessorID, Global_UserID)
    Private objEventLog As New BLGeneral.EventLogs.EventLog
    Private objDACrypto As New Operational.Cryptography.DACrypto
    Private objLicenseInfo As New CommonInfo.General.LicenseInfo


    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ActivationKey As String = ""
        Dim ActivationValue As String = ""
        ' Upper bound 2 gives three slots, matching the Length = 3 check below.
        Dim arrValues(2) As String
        Dim LicensedEmployee As Integer
        Try
            If arrValues.Length = 3 Then
                ActivationKey = arrValues(0)
                ' Implicit string-to-Integer conversion; non-numeric text throws and is handled by
                ' the Catch, which logs it and resets the license data.
                LicensedEmployee = arrValues(1)
                _Status = arrValues(2)
            End If

            If ActivationKey <> Nothing AndAlso ActivationKey = ActivationValue Then
                objLicenseInfo.LicensedEmployee = CLng(LicensedEmployee)
                objLicenseInfo.CustomerReferenceNo = _CustomerReferenceNo
                objLicenseInfo.ServerName = _MachineName
                ' The plaintext joins reference number, employee count and processor id, with the
                ' processor id as key; for example "R1", 50 and "P" give "R150P".
                objLicenseInfo.SerialKey = Operational.Cryptography.RegisterCrypto.Encrypt(_CustomerReferenceNo & objLicenseInfo.LicensedEmployee & _ProcessorId, _ProcessorId)
            Else
                ' Resetting keeps a failed match from returning partly filled license data to the
                ' caller.
                objLicenseInfo = New CommonInfo.General.LicenseInfo
            End If
        Catch ex As Exception
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.ErrorLog, Date.Now, Me.Text, "Error In offline activation.", ex.Message)
            objLicenseInfo = New CommonInfo.General.LicenseInfo
        End Try
        ' Closing ends ShowDialog in OpenOfflineRegistration, which then returns objLicenseInfo.
        Me.Close()
    End Sub

    Private Sub frm_OffLine_Activation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LinkLabel1.Text = COMPANY_URL
        objLicenseInfo = New CommonInfo.General.LicenseInfo
    End Sub

    Public Function OpenOfflineRegistration(ByVal CustomerReferenceNo As String, ByVal Status As Integer) As CommonInfo.General.LicenseInfo
        _CustomerReferenceNo = CustomerReferenceNo
        objLicenseInfo = New CommonInfo.General.LicenseInfo
        Me.ShowDialog()
        Me.Close()
        Status = _Status
        Return objLicenseInfo
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DisplayFirstUrl()
    End Sub

    Private Sub DisplayFirstUrl()
        ' Starts the link label's text through the shell, which opens it with its default handler.
        Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
