Namespace CommandI
''' <summary>
''' Reads the attendance log a time recorder writes to a flash disk (the .dat file). One record a
''' line, fields separated by tabs: enroll number, press time (yyyy-MM-dd HH:mm:ss), machine number,
''' state (0 in, other values out), verify mode and work code. Lines that do not read so are
''' skipped.
''' </summary>
Public Class ImportLogFile

    Private Const PRESS_TIME_FORMAT As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Columns EnrollNumber, PressTime, MachineID and InOut (True for state 0), as DownloadLog
    ''' gives them with the machine added.
    ''' </summary>
    Public Function ImportFromLogFile(ByVal FilePath As String) As DataTable
        Dim dt As New DataTable
        Dim Row As DataRow
        Dim Fields() As String
        Dim EnrollNumber, MachineID, State As Integer
        Dim PressTime As DateTime

        dt.Columns.Add("EnrollNumber", Type.GetType("System.Int32"))
        dt.Columns.Add("PressTime", Type.GetType("System.DateTime"))
        dt.Columns.Add("MachineID", Type.GetType("System.Int32"))
        dt.Columns.Add("InOut", Type.GetType("System.Boolean"))

        For Each Line As String In System.IO.File.ReadAllLines(FilePath)
            Fields = Line.Split(ControlChars.Tab)
            If Fields.Length < 4 Then Continue For
            If Not Integer.TryParse(Fields(0).Trim(), EnrollNumber) Then Continue For
            If Not DateTime.TryParseExact(Fields(1).Trim(), PRESS_TIME_FORMAT, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, PressTime) Then Continue For
            If Not Integer.TryParse(Fields(2).Trim(), MachineID) Then Continue For
            If Not Integer.TryParse(Fields(3).Trim(), State) Then Continue For
            Row = dt.NewRow
            Row("EnrollNumber") = EnrollNumber
            Row("PressTime") = PressTime
            Row("MachineID") = MachineID
            Row("InOut") = (State = 0)
            dt.Rows.Add(Row)
        Next
        Return dt
    End Function

End Class
End Namespace
