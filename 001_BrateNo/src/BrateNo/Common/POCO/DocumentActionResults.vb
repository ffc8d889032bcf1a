Namespace BrateNo.Common.POCO
''' <summary>
''' The answers of the document actions (restore a session, activate or reactivate, delete, the
''' instruments associated with a document) as a service hands them back.
''' </summary>
Public Class RestoreSessionResult
End Class

Public Class ActivateReactivateDocumentResult
End Class

Public Class DeleteDocumentResult
End Class

Public Class GetAssociatedInstrumentsResult
End Class
End Namespace

Namespace BrateNo.Common.Core
''' <summary>
''' What a service call hands back: its result.
''' </summary>
Public Class ServiceReturn(Of T)
    Public Property Result As T
End Class
End Namespace
