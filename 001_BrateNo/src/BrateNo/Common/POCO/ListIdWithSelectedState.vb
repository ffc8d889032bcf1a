' Pairs an integer id with a selected flag for list selection state.
Namespace BrateNo.Common.POCO
Public Class ListIdWIthSelectedState
    Public Property Id As Integer
    Public Property IsSelected As Boolean
End Class
End Namespace
