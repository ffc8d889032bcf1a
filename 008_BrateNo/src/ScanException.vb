Namespace BrateNo
''' <summary>
''' A problem with a scanned page (or a page missing from a document), the action the batch takes
''' for it, and whether the batch can be processed before it is resolved (Critical). Override is
''' set when the user chose the action, so ShowExceptions keeps it.
''' </summary>
Public Class ScanException
    Public Enum ExceptionType
        BarcodeNotFound
        DocumentNotFound
        UnexpectedLetter
        UnexpectedPage
        DuplicatePage
        DuplicateDocument
        PageExceedsTotal
        MissingPage
    End Enum

    Public Enum ActionEnum
        None
        Skip
        Overwrite
        InterventionRequired
    End Enum

    Public Sub New(ByVal type As ExceptionType)
        Me.Type = type
    End Sub

    Public Property Type As ExceptionType
    Public Property Action As ActionEnum = ActionEnum.None
    Public Property GUID As String = ""
    Public Property DocNumber As String = ""
    Public Property Page As Integer
    Public Property Critical As Boolean
    Public Property Override As Boolean
End Class
End Namespace
