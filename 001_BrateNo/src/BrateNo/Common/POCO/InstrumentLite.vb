' Lightweight instrument record whose DepartmentInstruments list starts as Nothing until it is
' assigned.
Namespace BrateNo.Common.POCO
Public Class InstrumentLite
    Public Property InstrumentId As Integer
    Public Property InstrumentName As String
    Public Property DepartmentInstruments As List(Of String)
End Class
End Namespace
