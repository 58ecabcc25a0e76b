Namespace Company
    ''' <summary>
    ''' Company profiles over CompanyDAL.
    ''' </summary>
    Public Class Company
        ''' <summary>
        ''' The CompanyID given to the last company added.
        ''' </summary>
        Public Shared maxID As Integer
        Private objCompanyDAL As New DALGeneral.Company.CompanyDAL
        Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL

        ''' <summary>
        ''' CompanyID 0 gives every company.
        ''' </summary>
        Public Function GetCompany(ByVal CompanyID As Integer) As DataTable
            Return objCompanyDAL.GetCompany(CompanyID)
        End Function
        ''' <summary>
        ''' CompanyID 0 means a new company: the database gives its ID, which maxID then holds.
        ''' </summary>
        Public Function SaveCompany(ByVal objInfo As CommonInfo.General.CompanyInfo) As Boolean
            Dim ReturnValue As Boolean
            If objInfo.CompanyID = 0 Then
                Dim intNewID As Integer = objCompanyDAL.AddCompany(objInfo)
                ReturnValue = (intNewID > 0)
                If ReturnValue Then
                    objInfo.CompanyID = intNewID
                    maxID = intNewID
                    objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.NormalLog, Date.Now, "frm_GE_CompanyProfile", "Saving For Company , CompanyID is " & objInfo.CompanyID, "Saving SuccessFully")
                End If
            Else
                ReturnValue = objCompanyDAL.UpdateCompany(objInfo)
                If ReturnValue Then
                    objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.NormalLog, Date.Now, "frm_GE_CompanyProfile", "Updating For Company , CompanyID is " & objInfo.CompanyID, "Updating SuccessFully")
                End If
            End If
            Return ReturnValue
        End Function
        ''' <summary>
        ''' False when the company still has locations (it is in use).
        ''' </summary>
        Public Function DeleteCompany(ByVal CompanyID As Long) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objCompanyDAL.DeleteCompany(CompanyID)
            If ReturnValue Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.NormalLog, Date.Now, "frm_GE_CompanyProfile", "Deleting For Company , CompanyID is " & CompanyID, "Deleting SuccessFully")
            End If
            Return ReturnValue
        End Function

    End Class
End Namespace
