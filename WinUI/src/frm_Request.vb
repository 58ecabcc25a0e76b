''' <summary>
''' Sends a server-change request for a customer reference number through GWTService.Service and
''' reports success through a Shared flag. OpenRequestForm shows the form modally and returns RBool
''' after it closes; cmdSubmit_Click sets RBool True and closes only when the service returns True.
''' Otherwise it raises an exception that is logged and shown, and the form stays open for another
''' attempt.
''' </summary>
Public Class frm_Request
    Private Shared RBool As Boolean = False
    Private _CustomerReferenceNo As String = ""
    Private objEventLog As New BLGeneral.EventLogs.EventLog

    Public Sub New(ByVal CustomerReferenceNo As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _CustomerReferenceNo = CustomerReferenceNo
    End Sub

    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        Dim sl As New GWTService.Service
        Try
            If sl.RequestServerChange(_CustomerReferenceNo, txtComment.Text) = True Then
                RBool = True
                Me.Close()
            Else
                Throw (New Exception("System cannot send request. Please check internet connection. "))
            End If
        Catch ex As ArgumentNullException
            MsgBox("System cannot send request. Please check internet connection. ", MsgBoxStyle.Critical, "NorlaRen")
        Catch ex As Exception
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.ErrorLog, Date.Now, Me.Text, "System cannot send request. Please check internet connection. ", ex.Message)
            RBool = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "NorlaRen")
        End Try
    End Sub

    Public Shared Function OpenRequestForm(ByVal CustomerReferenceNo As String) As Boolean
        Dim frmRequest As New frm_Request(CustomerReferenceNo)
        frmRequest.ShowDialog()
        Return RBool
    End Function
End Class
