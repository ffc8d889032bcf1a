' Exposes the ClassName string of a document class.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedDocumentClass
    Property ClassName() As String
End Interface
End Namespace
