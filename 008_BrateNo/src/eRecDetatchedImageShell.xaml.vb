' Declares an empty class in the BrateNo namespace, with no members.
Imports System.Windows.Controls

Namespace BrateNo
Public Class eRecDetatchedImageShell

End Class
End Namespace
