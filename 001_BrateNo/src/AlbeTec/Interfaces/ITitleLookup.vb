' Title lookup entry contract; Active is nullable, so its state may be unknown.
Namespace AlbeTec.Interfaces
Public Interface ITitleLookup
	Property Id() As Integer
	Property Code() As String
	Property Name() As String
	Property Active() As Boolean?
End Interface
End Namespace
