' Data-only pairing of a source ID with a return method ID.
Namespace BrateNo.Common.Entities
Public Class SourceReturnMethodsEntity
    Public Property SourceID As Integer
	Public Property ReturnMethodID As Integer
End Class
End Namespace
