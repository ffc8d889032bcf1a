Namespace BrateNo.Common.POCO.InitializationInfo
''' <summary>
''' A form's saved size and location, as the list forms' settings hold them; Nothing where no
''' value was saved.
''' </summary>
Public Class FormInitializationInfo
    Public Property FormLocationXCoordinate As Integer?
    Public Property FormLocationYCoordinate As Integer?
    Public Property FormSizeHeight As Integer?
    Public Property FormSizeWidth As Integer?
End Class
End Namespace
