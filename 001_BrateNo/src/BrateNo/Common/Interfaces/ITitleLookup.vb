' Describes a lookup entry by Id, Code and Name, and Active is nullable, so it can be left unset.
Namespace BrateNo.Common.Interfaces
Public Interface ITitleLookup
    Property Id As Integer
    Property Code As String
    Property Name As String
    Property Active As Boolean?
End Interface
End Namespace
