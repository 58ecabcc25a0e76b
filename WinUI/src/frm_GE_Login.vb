''' <summary>
''' The log-in: a user ID and password checked against the users of the database. OK closes the
''' form only for a valid user; a wrong user ID or password is refused on the form itself. Cancel
''' closes it with DialogResult.Cancel.
''' </summary>
Public Class frm_GE_Login
    Private objUserLogin As New BLGeneral.UserManagement.UserLogin
    Private strUserID As String = ""
    Private strUserLevel As String = ""
    Private intUserLevelID As Integer = 0

    ''' <summary>The user who logged in (after DialogResult.OK).</summary>
    Public ReadOnly Property UserID() As String
        Get
            Return strUserID
        End Get
    End Property

    Public ReadOnly Property UserLevel() As String
        Get
            Return strUserLevel
        End Get
    End Property

    Public ReadOnly Property UserLevelID() As Integer
        Get
            Return intUserLevelID
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dtUser As DataTable
        If txtUserID.Text.Trim = "" Then
            lblMessage.Text = "Please enter User ID."
            txtUserID.Focus()
            Exit Sub
        End If

        dtUser = objUserLogin.CheckLogin(txtUserID.Text.Trim, txtPassword.Text)
        If dtUser.Rows.Count = 0 Then
            lblMessage.Text = "Invalid User ID or Password."
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        strUserID = CStr(dtUser.Rows(0)("UserID"))
        strUserLevel = CStr(dtUser.Rows(0)("UserLevel"))
        intUserLevelID = CInt(dtUser.Rows(0)("UserLevelID"))
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
