Namespace BrateNo
''' <summary>
''' Has the same shape as EventHandler: the sender and a plain EventArgs.
''' </summary>
Public Delegate Sub SearchCompleteEventHandler(ByVal sender As Object, ByVal e As EventArgs)
End Namespace
