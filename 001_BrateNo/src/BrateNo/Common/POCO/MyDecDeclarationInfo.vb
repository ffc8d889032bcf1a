' Pairs a declaration entity with its outcome; the accepted and rejected flags are independent
' Booleans, plus receipt item number and rejection reason.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.POCO
  Public Class MyDecDeclarationInfo
    Public Property MyDecEntity As Entities.MyDecDeclarationInfoEntity
    Public Property WasAccepted As Boolean
    Public Property WasRejected As Boolean
    Public Property ReceiptItemIdentifier As Integer
    Public Property RejectionReason As String
  End Class
End Namespace
