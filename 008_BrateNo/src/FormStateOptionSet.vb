' Declares an empty class in the BrateNo namespace with no members.
Namespace BrateNo
Public Class FormStateOptionSet

End Class
End Namespace
