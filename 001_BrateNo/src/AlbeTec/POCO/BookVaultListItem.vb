Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO
''' <summary>
''' Represents a subset of data fom the BookVault entity, mainly for use in lists.
''' </summary>
Public Class BookVaultListItem
    Implements IListItem

    ''' <summary>
    ''' The BookVaultID for this item. This is also used as the underlying value
    ''' when selecting this item to be added to an access group.
    ''' </summary>
    ''' <returns></returns>
    Public Property Value As Integer Implements IListItem.Value

    ''' <summary>
    ''' The unique key (Prefix concatenated with Name) associated with this item.
    ''' </summary>
    ''' <returns></returns>
    Public Property Text As String Implements IListItem.Text

    ''' <summary>
    ''' Designates that this item either is or contains data that the logged on user
    ''' is unable to access.
    ''' </summary>
    ''' <returns></returns>
    Public Property Restricted As Boolean

    ''' <summary>
    ''' The ID of the parent node for this object.
    ''' </summary>
    ''' <returns></returns>
    Public Property ParentID As Integer?

    ''' <summary>
    ''' Designates that the underlying record is still active.
    ''' </summary>
    ''' <returns></returns>
    Public Property Active As Boolean

    ''' <summary>
    ''' Designates that the underlying record has children records.
    ''' </summary>
    ''' <returns></returns>
    Public Property HasChildren As Boolean

    ''' <summary>
    ''' The max length to use for the name when searching record references with a keyword.
    ''' </summary>
    ''' <returns></returns>
    Public Property MaxLength As Integer Implements IListItem.MaxLength


End Class
End Namespace
