' Holds one security paper print record: the item printed, who it was issued to and from which
' workstation. Several fields are nullable, so a record can leave them unset.
Namespace BrateNo.Common.Entities

    Public Class SecurityPaperPrintEntity

#Region "Public Property"

        Public Property Id As Integer

        Public Property ItemId As Integer

        Public Property TypeId As Integer?

        ''' <summary>
        ''' Nullable, so a print with no issuer recorded holds Nothing rather than a default of
        ''' zero.
        ''' </summary>
        Public Property IssuedById As Integer?

        Public Property ReceiptId As Integer?

        Public Property Workstation As String

        Public Property SerialNumber As String

        Public Property IssuedTo As String

        Public Property Relationship As String

        ''' <summary>
        ''' This is a nullable Boolean, so callers must handle three states, since Nothing is not
        ''' the same as False.
        ''' </summary>
        Public Property Void As Boolean?

        Public Property VoidReason As String

        Public Property PrintDateTime As DateTime?

#End Region

    End Class

End Namespace
