Namespace ApplicationOption
    ''' <summary>
    ''' Application options (key/value) and the customized employee fields, over
    ''' ApplicationOptionDAL. Options are shared by all users; UserID is taken as the callers pass it.
    ''' </summary>
    Public Class ApplicationOption
        Private objApplicationOptionDAL As New DALGeneral.ApplicationOption.ApplicationOptionDAL
        Private objGeneral As New BLGeneral.General.General

#Region "Application Option"
        ''' <summary>
        ''' Returns the stored text of the option, or Nothing when the option was never saved.
        ''' </summary>
        Public Function GetApplicationOptionByKeyName(ByVal KeyName As String, ByVal UserID As String) As Object
            Return objApplicationOptionDAL.GetApplicationOptionByKeyName(KeyName)
        End Function
        Public Function SaveApplicationOption(ByVal objInfo As CommonInfo.General.ApplicationOptionInfo, ByVal UserID As String) As Boolean
            Return objApplicationOptionDAL.SaveApplicationOption(objInfo)
        End Function
        ''' <summary>
        ''' Columns KeyName, Description, KeyValue (the value at index 2).
        ''' </summary>
        Public Function GetApplicationOption() As DataTable
            Return objApplicationOptionDAL.GetApplicationOption()
        End Function
#End Region

#Region "Customize Employee Field"
        ''' <summary>
        ''' Columns EmployeeCustomFieldID, EmployeeCustomFieldName, SrNo, in SrNo order.
        ''' </summary>
        Public Function GetCustomizeEmployeeField() As DataTable
            Return objApplicationOptionDAL.GetCustomizeEmployeeField()
        End Function
        ''' <summary>
        ''' EmployeeCustomFieldID 0 means a new field: a key is issued first, and SrNo 0 puts it
        ''' after the last field. For an existing field SrNo 0 keeps its place.
        ''' </summary>
        Public Function SaveEmployeeCustomizeField(ByVal SrNo As Integer, ByVal EmployeeCustomFieldID As Integer, ByVal EmployeeCustomFieldName As String) As Boolean
            If EmployeeCustomFieldID = 0 Then
                EmployeeCustomFieldID = objGeneral.GenerateKey(CommonInfo.EnumClass.GenerateKeyType.KeyCustomField)
                If SrNo = 0 Then
                    SrNo = objGeneral.getMaxID("tb_GE_EmployeeCustomField", "SrNo")
                End If
            End If
            Return objApplicationOptionDAL.SaveEmployeeCustomizeField(SrNo, EmployeeCustomFieldID, EmployeeCustomFieldName)
        End Function
        Public Function DeleteEmployeeCustomizeField(ByVal EmployeeCustomFieldID As Integer) As Boolean
            Return objApplicationOptionDAL.DeleteEmployeeCustomizeField(EmployeeCustomFieldID)
        End Function
#End Region

    End Class
End Namespace
