' Thin business wrapper over GeneralDAL for session IDs, temp-table cleanup, maximum IDs, key
' generation and a usage-day count. Only GenerateKey adds logic of its own: it maps a key-type
' enum to a key name and fills in a default date before handing off to the DAL.
Imports DALGeneral.General
Namespace General
    ''' <summary>
    ''' Summary description for General
    ''' </summary>
    Public Class General
        Private objGeneralDAL As New GeneralDAL

        Public Function GetSessionID() As String
            Dim ReturnValue As String
            ReturnValue = objGeneralDAL.GetSessionID()
            Return (ReturnValue)
        End Function
        Public Function ClearTempTables(ByVal SessionID As String) As Boolean
            Dim ReturnValue As Boolean
            ReturnValue = objGeneralDAL.ClearTempTables(SessionID)
            Return (ReturnValue)
        End Function
        Public Function getMaxID(ByVal tName As String, ByVal cName As String) As Integer
            Dim ReturnValue As Integer
            ReturnValue = objGeneralDAL.GetMaxID(tName, cName)
            Return (ReturnValue)
        End Function
        ''' <summary>
        ''' Every branch sets the start value to "0", and only the key name differs between them. An
        ''' enum value outside the five listed cases sends the name "0". GeneralSection and
        ''' GeneralKey are always passed as empty strings.
        ''' </summary>
        Public Function GenerateKey(ByVal KeyType As CommonInfo.EnumClass.GenerateKeyType, Optional ByVal GenerateDate As DateTime = #12:00:00 AM#) As String
            Dim ReturnKeyValue As String
            Dim strKeyName As String
            Dim GeneralSection As String = ""
            Dim GeneralKey As String = ""
            ' The string "0:00:00" converts to midnight of the minimum date, which equals the
            ' default parameter, so leaving out GenerateDate means the current time is used.
            If GenerateDate = "0:00:00" Then
                GenerateDate = Now
            End If
            Select Case KeyType
                Case CommonInfo.EnumClass.GenerateKeyType.KeyUserLevel
                    strKeyName = "UserLevel"
                    ReturnKeyValue = "0"
                Case CommonInfo.EnumClass.GenerateKeyType.KeyMachine
                    strKeyName = "MachineID"
                    ReturnKeyValue = "0"
                Case CommonInfo.EnumClass.GenerateKeyType.KeyLocation
                    strKeyName = "Location"
                    ReturnKeyValue = "0"
                Case CommonInfo.EnumClass.GenerateKeyType.KeyEmployee
                    strKeyName = "Employee"
                    ReturnKeyValue = "0"
                Case CommonInfo.EnumClass.GenerateKeyType.KeyCustomField
                    strKeyName = "CustomFieldID"
                    ReturnKeyValue = "0"
                Case Else
                    strKeyName = "0"
                    ReturnKeyValue = "0"
            End Select
            Return objGeneralDAL.GenerateKey(strKeyName, ReturnKeyValue, GenerateDate, GeneralSection, GeneralKey)
        End Function

#Region "Report Parameter Value"
        Public Function GetTotalUsageDay() As Long
            Return objGeneralDAL.GetTotalUsageDay
        End Function
#End Region

    End Class

End Namespace
