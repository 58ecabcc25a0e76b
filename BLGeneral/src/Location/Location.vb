' Business layer for locations: it reads, saves and deletes through LocationDAL and takes new
' location IDs from General.GenerateKey. GetLocation can add "None" and "All" rows to the loaded
' table. SaveLocation inserts when LocationID is 0 and updates otherwise.
Namespace Location
    Public Class Location
        Private objLocationDAL As New DALGeneral.Location.LocationDAL
        Private objGeneral As New BLGeneral.General.General


#Region "Location"
        ''' <summary>
        ''' The extra rows are filled by column position, so the DAL table needs at least three
        ''' columns: the first takes the location ID, the second accepts -1 and 0, and the third
        ''' accepts text. With IsNone and IsAll both True, a -1 "None" row and then a 0 "All" row
        ''' are added after the DAL rows.
        ''' </summary>
        Public Function GetLocation(ByVal objInfo As CommonInfo.General.LocationInfo, Optional ByVal IsNone As Boolean = False, Optional ByVal IsAll As Boolean = False, Optional ByVal IsMore As Boolean = False) As DataTable
            Dim dr As DataRow
            Dim dt As New DataTable
            dt = objLocationDAL.GetLocation(objInfo)
            If IsNone = True Then
                dr = dt.NewRow
                dr(0) = objInfo.LocationID
                dr(1) = -1
                dr(2) = "None"
                dt.Rows.Add(dr)
            End If
            If IsAll = True Then
                dr = dt.NewRow
                dr(0) = objInfo.LocationID
                dr(1) = 0
                dr(2) = "All"
                dt.Rows.Add(dr)
            End If
            Return dt
        End Function
        Public Function SaveLocation(ByVal obj As CommonInfo.General.LocationInfo) As Integer
            ' Unlike SaveEmployee, there is no duplicate check and no exception handling, so DAL
            ' errors reach the caller. For new rows the returned ID is the generated one.
            If obj.LocationID = 0 Then
                obj.LocationID = objGeneral.GenerateKey(CommonInfo.EnumClass.GenerateKeyType.KeyLocation)
                objLocationDAL.AddLocation(obj)
            Else
                objLocationDAL.UpdateLocation(obj)
            End If
            Return obj.LocationID
        End Function
        Public Function DeleteLocation(Optional ByVal ParentID As Integer = 0, Optional ByVal LocationID As Integer = 0) As Boolean
            Return objLocationDAL.DeleteLocation(ParentID, LocationID)
        End Function
        Public Function GetCompanyByLocationID(ByVal LocationID As Integer) As DataTable
            Return objLocationDAL.GetCompanyByLocationID(LocationID)
        End Function
        Public Function GetCompanyByCompanyID(ByVal CompanyID As Integer) As DataTable
            Return objLocationDAL.GetCompanyByCompanyID(CompanyID)
        End Function
        Public Function GetEmployeeIDByLocationID(ByVal ParentID As String) As String
            Return objLocationDAL.GetEmployeeIDByLocationID(ParentID)
        End Function
        Public Function GetEmployeeIDByCompanyID(ByVal CompanyID As String) As String
            Return objLocationDAL.GetEmployeeIDByCompanyID(CompanyID)
        End Function
#End Region


    End Class

End Namespace
