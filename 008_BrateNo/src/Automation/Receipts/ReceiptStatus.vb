Namespace BrateNo.Automation.Receipts
''' <summary>
''' What Receipt.Save reports.
''' </summary>
Public Class ReceiptStatus
    Public Enum ReceiptCreatedStatusEnum
        Created
        Failed
    End Enum
End Class
End Namespace
