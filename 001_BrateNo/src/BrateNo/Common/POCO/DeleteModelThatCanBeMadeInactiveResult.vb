Namespace BrateNo.Common.POCO
''' <summary>
''' The answer to a delete of something that can be made inactive instead: why it cannot be
''' deleted, and whether it may still be disabled.
''' </summary>
Public Class DeleteModelThatCanBeMadeInactiveResult
    Public Property ValidationItems As List(Of Core.ValidationItem)
    Public Property CanDisable As Boolean
End Class
End Namespace
