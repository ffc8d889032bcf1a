' Plain data holder pairing an instrument name with its group text.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class InstrumentEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property [Group] As String


End Class
End Namespace
