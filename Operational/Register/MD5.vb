Namespace Register
    ''' <summary>
    ''' Created by the licence form; no caller reads or calls a member yet.
    ''' </summary>
    Public Class MD5
    End Class
End Namespace
