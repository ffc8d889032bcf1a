Namespace BrateNo
''' <summary>
''' A record date and time range: from and to dates in the program's date boxes (which take the
''' shortcuts "T", "SOM" ...) and a time for each end.
''' </summary>
Public Class DateAndTimeControl
End Class
End Namespace
