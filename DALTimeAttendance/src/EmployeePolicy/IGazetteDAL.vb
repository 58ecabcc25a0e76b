' Declares the data access for gazette dates: save and delete take a GazettesInfo, retrieval can
' be limited to a year or to a FromDate–ToDate range, and one parameterless query returns a
' DataTable.
Imports CommonInfo
Imports System.Data

Namespace EmployeePolicy
    Public Interface IGazetteDAL

        Function Save_GDate(ByVal arg As CommonInfo.TimeAttendance.GazettesInfo) As Boolean
        Function Delete_GDate(ByVal arg As CommonInfo.TimeAttendance.GazettesInfo) As Boolean
        Function Retrieve_GDate(ByVal objInfo As TimeAttendance.GazettesInfo, ByVal argYear As Integer) As DataTable
        Function Retrieve_GDateYear() As DataTable
        Function GetGazetteList(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
    End Interface
End Namespace
