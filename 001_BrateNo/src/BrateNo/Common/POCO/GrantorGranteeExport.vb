' Flattens one party on a recorded document into an export row, with an optional record date and
' time.
Imports System

Namespace BrateNo.Common.POCO
Public Class GrantorGranteeExport

    Public DocumentId As Integer
    Public Property DocumentNumber As String

    Public Property RecordDateTime As DateTime?

    Public Property PartyName As String

    Public Property PartyType As String

    Public Property InstrumentName As String

End Class
End Namespace
