' Default document date choices; CurrentDate implicitly takes the value 3.
Namespace BrateNo.Common
    Public Enum DocumentDateDefaultOptions
        LeaveBlank = 1
        UseToday = 2
        CurrentDate
    End Enum
End Namespace
