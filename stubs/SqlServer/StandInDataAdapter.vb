' Stand-in for System.Data.SqlClient.SqlDataAdapter: fills DataSets from the stand-in's commands
' (and sends DataSet changes through its insert, update and delete commands).
Public Class StandInDataAdapter
    Inherits DbDataAdapter
End Class
