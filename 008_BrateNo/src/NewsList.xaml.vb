' Code-behind for the NewsList XAML view; it adds no members of its own.
Namespace BrateNo
Public Class NewsList


End Class
End Namespace
