' Plain data carriers used when saving and assigning records. ERecordingSubmissionInformation
' holds a WCF NetTcp binding, an endpoint, credentials and a version, along with a change flag
' that only SetToDirty sets. SaveBookTypeResponse pairs validation results with a BookType.
' AssignToWorkFlowBatchInformation is a flat record of one batch assignment. SaveReceiptItem
' extends ReceiptItemEntity with extra entry fields.
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO
Public Class ERecordingSubmissionInformation
    Public Property ERecordingBinding As System.ServiceModel.NetTcpBinding
    Public Property ERecordingEndpoint As System.ServiceModel.EndpointAddress
    Public Property Username As String = ""
    Public Property Password As String = ""
    Public Property VendorCode As String
    Public Property Version As Double = 0.0
    ''' <summary>
    ''' This flag starts False, and SetToDirty is the only code here that changes it. Nothing in the
    ''' class resets it, so once marked dirty the object stays dirty.
    ''' </summary>
    Private _isChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return _isChanged
        End Get
    End Property

    Public Sub SetToDirty()
        _isChanged = True
    End Sub

End Class

Public Class SaveBookTypeResponse
    Public Property ValidationResults As List(Of ValidationItem)
    Public Property ConcurrencyBookType As BookType
End Class

Public Class AssignToWorkFlowBatchInformation
    Public Property BatchId As Integer
    Public Property TaskAssigned As String
    Public Property Username As String
    Public Property BeginDocumentNumber As String
    Public Property EndDocumentNumber As String
    Public Property Department As String
    Public Property Timestamp As Date
    Public Property DocsAssigned As Integer
End Class

''' <summary>
''' NotMapped tells Entity Framework not to map this subclass to a table, so the properties added
''' below carry data only in memory.
''' </summary>
<NotMapped>
Public Class SaveReceiptItem
    Inherits ReceiptItemEntity

    Public Property EntryId As Integer

    Public Property EntryType As String

    Public Property DocumentNumber As String

    Public Property Active As Boolean

    Public Property MyDecInfo As String

End Class
End Namespace
