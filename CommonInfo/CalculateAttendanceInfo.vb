''' <summary>
''' Holds one attendance calculation. No caller reads or writes a member yet.
''' </summary>
Public Class CalculateAttendanceInfo
End Class
