''' <summary>
''' The enumerations shared by every part. Callers reach them as CommonInfo.EnumClass.X or, with
''' Imports CommonInfo.EnumClass, as X.
''' </summary>
Public Class EnumClass

    ''' <summary>
    ''' The kind of an event log entry. The log keeps the name (column LogType is text), so the
    ''' numbers carry no meaning.
    ''' </summary>
    Public Enum EventState
        NormalLog
        INFORMATION
        EventInfo
        COMPLETION
        Insert
        Warning
        Unsuccessful
        Fail
        [Error]
        Errors
        Err
        ErrorState
        ErrorLog
        EventError
    End Enum

    ''' <summary>
    ''' Which employees a list holds. The numbers match the Integer status the employee data
    ''' layer takes: 0 all, 1 active (no DOR), 2 resigned (DOR set).
    ''' </summary>
    Public Enum EmployeeListStatus
        All = 0
        ActiveEmp = 1
        ResignEmp = 2
    End Enum

    ''' <summary>
    ''' The kind of key General.GenerateKey issues; each maps to a key name in the data layer.
    ''' </summary>
    Public Enum GenerateKeyType
        KeyUserLevel
        KeyMachine
        KeyLocation
        KeyEmployee
        KeyCustomField
    End Enum

    ''' <summary>
    ''' The state of the installed licence. Without an activated licence the program runs as
    ''' DemoLicense; an activated one has unlimited days (LicensedDay 0) or a number of days.
    ''' </summary>
    Public Enum LicenseStatus
        DemoLicense
        UnlimitedDayLicense
        LimitedDayLicense
    End Enum

End Class
