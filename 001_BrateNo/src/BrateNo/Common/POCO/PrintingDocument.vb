' Describes a document offered for printing and its page images; PrintingDocument lists
' PrintImageInfo items in Pages, and both classes hold data only.
Namespace BrateNo.Common.POCO
    Public Class PrintingDocument
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property PublicPrintingFeeAmount As Decimal
        Public Property Selected As Boolean
        Public Property Pages As List(Of PrintImageInfo)
        ''' <summary>
        ''' Stored apart from Pages and not derived from it here, so callers set it themselves.
        ''' </summary>
        Public Property PagesToPrintCount As Integer
        Public Property Instrument As String

        Public Property ItemType As Enums.PublicPrintingItemTypes
    End Class
    Public Class PrintImageInfo
        Public Property ItemId As Integer
        Public Property ImagePath As String
        Public Property FileBytes As Integer
        Public Property IsExtra As Boolean
        Public Property IsPrivate As Boolean
        Public Property PageNumber As Integer
        ''' <summary>
        ''' Sits alongside PageNumber; no code here relates the two values.
        ''' </summary>
        Public Property Index As Integer
        Public Property FileName As String
    End Class
End Namespace
