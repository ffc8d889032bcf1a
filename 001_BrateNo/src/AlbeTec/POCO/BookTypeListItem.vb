Imports BrateNo.Common.Enums

Namespace BrateNo.Common.POCO
''' <summary>
''' Booking profile settings for one book type, shaped for lists. MaxAvailablePages and NextPage are
''' nullable, so callers must handle an unset value.
''' </summary>
Public Class BookTypeListItem
    ''' <summary>
    ''' Gets or Sets Booking Profile property for Auto Roll 
    ''' </summary>
    Public Property AutoRoll As Boolean

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Auto Book Overage
    ''' </summary>
    Public Property AllowOverage As Boolean

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Auto Book
    ''' </summary>
    Public Property AutoBook As Boolean

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Book TypeId
    ''' </summary>
    Public Property BookTypeID As Integer

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Custom Book Name
    ''' </summary>
    Public Property CurrentBookName As String

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Increment Type
    ''' </summary>
    Public Property IncrementType As IncrementTypes

    ''' <summary>
    ''' Returns the string description of the increment type
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property IncrementTypeDescription As String
        Get
            ' Recomputed from IncrementType on every read and has no setter, so it cannot drift
            ' from the stored increment type.
            Return Core.EnumHelpers.GetEnumDescription(IncrementType)
        End Get
    End Property

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Max Available Pages
    ''' </summary>
    Public Property MaxAvailablePages As Integer?

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Next Page
    ''' </summary>
    Public Property NextPage As Integer?

    ''' <summary>
    ''' Gets or Sets Booking Profile property for Type Name UniqueKey property
    ''' </summary>
    Public Property TypeName As String

    Public Property PadPage As Boolean

    Public Property PagePaddingCharacter As String

    Public Property PagePaddingLength As Integer?

    ''' <summary>
    ''' This property is meant to designate which BookTypes can use multiple
    ''' 'Books'. For example, if a user is booking Deed, there may be multiple
    ''' deed books that they can associate the instrument with.
    ''' </summary>
    ''' <returns></returns>
    Public Property AllowSpanMultipleBooks As Boolean

End Class
End Namespace
