' Backed by Integer: Grantor is 0, Grantee is 1, and Both covers either side.
Namespace BrateNo
Public Enum PartyType As Integer
  Grantor = 0
  Grantee = 1
  Both = 2
End Enum
End Namespace
