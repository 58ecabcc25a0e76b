' Business layer for holiday dates held by the gazette data access object. Each method forwards to
' that object. Only Retrieve_GDate alters what comes back, by adding caption rows to the returned
' table.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports CommonInfo.TimeAttendance

Namespace EmployeePolicy
    Public Class Gazettes
        Private objGazetteDAL As DALTimeAttendance.EmployeePolicy.IGazetteDAL
        Public Sub New()
            objGazetteDAL = DALTimeAttendance.Factory.Instance.CreateGazetteDAL()
        End Sub

        ''' <summary>
        ''' Returns the holiday dates for the year. When IsNone or IsAll is set, extra rows are
        ''' appended after the data rows, so the first column must take a number and the second a
        ''' text caption.
        ''' </summary>
        Public Function Retrieve_GDate(ByVal objInfo As CommonInfo.TimeAttendance.GazettesInfo, ByVal argYear As Integer, Optional ByVal IsNone As Boolean = False, Optional ByVal IsAll As Boolean = False, Optional ByVal IsMore As Boolean = False) As DataTable
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow
            ' With both flags set, the None row holding -1 is added before the All row holding 0,
            ' and both come after the last data row.
            dt = objGazetteDAL.Retrieve_GDate(objInfo, argYear)
            If IsNone Then
                dr = dt.NewRow
                dr(0) = -1
                dr(1) = "None"
                dt.Rows.Add(dr)
            End If

            If IsAll Then
                dr = dt.NewRow
                dr(0) = 0
                dr(1) = "All"
                dt.Rows.Add(dr)
            End If
            Return dt
        End Function

        Public Function Retrieve_GDateYear() As DataTable
            Return objGazetteDAL.Retrieve_GDateYear()
        End Function

        ''' <summary>
        ''' Both dates pass through unchanged, and the data layer decides how the range bounds are
        ''' treated.
        ''' </summary>
        Public Function GetGazetteList(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable

            Return objGazetteDAL.GetGazetteList(FromDate, ToDate)

        End Function

        ''' <summary>
        ''' Save and delete return the data layer's Boolean as is. Unlike the other business classes
        ''' here, they write no event log entry.
        ''' </summary>
        Public Function Save_GDate(ByVal arg As CommonInfo.TimeAttendance.GazettesInfo) As Boolean
            Return objGazetteDAL.Save_GDate(arg)
        End Function

        Public Function Delete_GDate(ByVal arg As CommonInfo.TimeAttendance.GazettesInfo) As Boolean
            Return objGazetteDAL.Delete_GDate(arg)
        End Function


    End Class

End Namespace
