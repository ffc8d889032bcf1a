' Declares a public class with no members, so it holds no state or behavior.
Namespace BrateNo
Public Class NotificationServiceLogControl

End Class
End Namespace
