Imports CommonInfo.TimeAttendance

Public Class ShiftTimeTests

    <Fact>
    Public Sub ConstructorTakesDutyOutBeforeDutyIn()
        Dim dtIn As New DateTime(2026, 1, 5, 8, 0, 0)
        Dim dtOut As New DateTime(2026, 1, 5, 17, 0, 0)
        ' The test passes the out time before the in time and the ID as a string, and expects
        ' ShiftTime to parse the ID and put each time in its own property.
        Dim objShiftTime As New ShiftTime("3", dtOut, dtIn)
        Assert.Equal(3, objShiftTime.ShiftID)
        Assert.Equal(dtIn, objShiftTime.DutyIn.Value)
        Assert.Equal(dtOut, objShiftTime.DutyOut.Value)
    End Sub

End Class
