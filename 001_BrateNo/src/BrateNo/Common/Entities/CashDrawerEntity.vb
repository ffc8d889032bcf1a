' Names a cash drawer and workstation; nullable Active lets unset differ from False.
Namespace BrateNo.Common.Entities
Public Class CashDrawerEntity
    Public Property CashDrawerID As Integer
    Public Property Name As String
    Public Property Workstation As String
    Public Property Active As Boolean?
End Class
End Namespace
