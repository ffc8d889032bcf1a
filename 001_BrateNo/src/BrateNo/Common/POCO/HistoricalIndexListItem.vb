' Adapts a historical index listing to IListItem, so lists can show it by value and text, with an
' optional parent id and flags for restriction and child entries.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO
Public Class HistoricalIndexListItem
    Implements IListItem

    Private _HistoricalIndexListingId As Integer
    Private _Name As String
    Private _ParentId As Integer?

    ''' <summary>
    ''' Exposes the listing id as the list value, and reads and writes use the same backing field.
    ''' </summary>
    Public Property Value As Integer Implements IListItem.Value
        Get
            Return _HistoricalIndexListingId
        End Get
        Set(value As Integer)
            _HistoricalIndexListingId = value
        End Set
    End Property

    Public Property Text As String Implements IListItem.Text
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' May be Nothing; HasChildren is set separately and is not derived from it.
    ''' </summary>
    Public Property ParentID As Integer?
        Get
            Return _ParentId
        End Get
        Set(value As Integer?)
            _ParentId = value
        End Set
    End Property

    Public Property Restricted As Boolean
    Public Property HasChildren As Boolean
    Public Property MaxLength As Integer Implements IListItem.MaxLength

End Class
End Namespace
