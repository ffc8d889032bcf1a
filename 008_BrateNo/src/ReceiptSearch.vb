' Builds receipt search criteria from the node selected in the start page's receipts tree, and
' wraps search results for a DevExpress master-detail grid. GetNewCriteria maps the node's Tag to
' a date range, a receipt type and a caption. ReceiptSearchBinding is a list of result rows that
' uses IRelationList to expose each row's SearchDocuments as its one detail relation.
Imports BrateNo.Data.Criteria
Imports BrateNo.Data.Xml
Imports ObjectCloner
Imports BrateNo.Common.Core.Extensions
Imports DevExpress.Data

Namespace BrateNo
Public Class ReceiptSearch
    ''' <summary>
    ''' Reads the shared MainForm, so it needs MainForm to hold a frmMain with its fStart page;
    ''' DirectCast fails for any other form type.
    ''' </summary>
    Private Shared Function GetNewCriteria() As Data.Criteria.ReceiptSearchCriteria
        Dim criteria As New Data.Criteria.ReceiptSearchCriteria()
        Dim sForm As frmStartPage = DirectCast(MainForm, frmMain).fStart
        If sForm.ReceiptsGridSelectorTreeView.SelectedNode IsNot Nothing Then
            criteria = New Data.Criteria.ReceiptSearchCriteria()
            ' The Tag is converted to String, and VB string comparison treats Nothing as equal to
            ' an empty string, so a node without a Tag reaches the Else branch.
            Dim selectedNodeTag As String = sForm.ReceiptsGridSelectorTreeView.SelectedNode.Tag

            If selectedNodeTag = "Today" Then
                criteria.DateFrom = Today
                criteria.DateTo = Today.EndOfDay
                ' Titles keep their placeholders unformatted here; one-day ranges use only {0},
                ' and longer ranges use {0} and {1}.
                criteria.SearchTitle = "Today's Receipts [{0}]"
            ElseIf selectedNodeTag = "Yesterday" Then
                criteria.DateFrom = Today.YesterdayBeginning()
                ' DateTo is taken from DateFrom, so both ends of the range fall on the same day.
                criteria.DateTo = criteria.DateFrom.Value.EndOfDay
                criteria.SearchTitle = "Yesterday's Receipts [{0}]"
            ElseIf selectedNodeTag = "ThisWeek" Then
                criteria.DateFrom = Today.BeginningOfWeek()
                criteria.DateTo = Today.EndOfWeek()
                criteria.SearchTitle = "This Week's Receipts [{0} to {1}]"
            ElseIf selectedNodeTag = "ThisMonth" Then
                criteria.DateFrom = Today.BeginningOfMonth()
                criteria.DateTo = Today.EndOfMonth()
                criteria.SearchTitle = "This Month's Receipts [{0} to {1}]"
            ElseIf selectedNodeTag = "LastWeek" Then
                ' The week bounds come from the date seven days earlier, so from Wednesday the
                ' 15th the week around Wednesday the 8th is used.
                criteria.DateFrom = Today.AddDays(-7).BeginningOfWeek()
                criteria.DateTo = Today.AddDays(-7).EndOfWeek()
                criteria.SearchTitle = "Last Week's Receipts [{0} to {1}]"
            ElseIf selectedNodeTag = "LastMonth" Then
                ' AddMonths clamps the day, so 31 March gives 28 or 29 February, which is still
                ' inside the previous month.
                criteria.DateFrom = Today.AddMonths(-1).BeginningOfMonth()
                criteria.DateTo = Today.AddMonths(-1).EndOfMonth()
                criteria.SearchTitle = "Last Month's Receipts [{0} to {1}]"
            ElseIf selectedNodeTag = "Suspended" Then
                ' This filters only by receipt type and leaves both dates Nothing, so no date
                ' range is set.
                criteria.ReceiptType = "Suspended"
                criteria.SearchTitle = "All Suspended Receipts"
            Else
                ' Unknown tags set only a generic title and keep every other filter at its
                ' default.
                criteria.SearchTitle = "Receipt Search"
            End If
        Else
            ' With no node selected, the result matches the Today branch.
            criteria.DateFrom = Today
            criteria.DateTo = Today.EndOfDay
            criteria.SearchTitle = "Today's Receipts [{0}]"
        End If
        Return criteria
    End Function
End Class

Public Class ReceiptSearchBinding
    Inherits List(Of ReceiptSearchResults)
    Implements IRelationList

    ''' <summary>
    ''' A Nothing argument gives an empty list; otherwise the given rows are added in their order.
    ''' </summary>
    Public Sub New(receipts As List(Of ReceiptSearchResults))
        If receipts IsNot Nothing Then
            Me.AddRange(receipts)
        End If
    End Sub

    Public Function GetDetailList(index As Integer, relationIndex As Integer) As System.Collections.IList _
        Implements IRelationList.GetDetailList
        Dim receiptSearchRow As ReceiptSearchResults = Me(index)

        Select Case relationIndex
            Case 0
                ' Only relation 0 has detail rows, and a missing or empty document list returns
                ' Nothing for that row.
                If receiptSearchRow.SearchDocuments IsNot Nothing AndAlso receiptSearchRow.SearchDocuments.Count > 0 Then
                    Return receiptSearchRow.SearchDocuments
                End If
                Return Nothing
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function GetRelationName(index As Integer, relationIndex As Integer) As String _
        Implements IRelationList.GetRelationName
        ' Integer.MinValue is treated as a no-row index and gets an empty name.
        If index = Integer.MinValue Then
            Return String.Empty
        End If

        Select Case relationIndex
            Case 0
                Return "Receipt Items"
            Case Else
                Return "Wrong Relation Indices"
        End Select
    End Function

    Public Function IsMasterRowEmpty(index As Integer, relationIndex As Integer) As Boolean _
        Implements IRelationList.IsMasterRowEmpty

        Dim receiptSearchRow As ReceiptSearchResults = Me(index)

        Select Case relationIndex
            Case 0
                ' Any relationIndex other than 0 falls out of the Select and returns False, the
                ' Boolean default.
                Return receiptSearchRow.SearchDocuments.Count = 0
        End Select
    End Function

    ReadOnly Property RelationCount() As Integer Implements IRelationList.RelationCount
        Get
            ' This count matches the indices handled above, where only index 0 has a relation.
            Return 1
        End Get
    End Property
End Class
End Namespace
