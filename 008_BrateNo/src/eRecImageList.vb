' Declares the eRecImageList class in the BrateNo namespace; it has no members.
Namespace BrateNo
Public Class eRecImageList

End Class
End Namespace
