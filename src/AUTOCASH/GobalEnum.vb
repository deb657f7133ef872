Public Enum LogLevel
    UT = 0
    PROD = 1
    UAT = 2
End Enum

Public Enum LogType
    ''' <summary>
    ''' Implicit values 0, 1, 2; inserting a member renumbers those after it.
    ''' </summary>
    [Error] 'Log for error occured
    Performance 'Log for Performance
    Trace
End Enum
