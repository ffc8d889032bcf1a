' Declares a class in the BrateNo namespace; this file adds no members.
Namespace BrateNo
Public Class rptSubFNRAccountAccruals

End Class
End Namespace
