Namespace BrateNo.Common.POCO
''' <summary>
''' Represents the result of attempting to checkout a searchable record.
''' </summary>
Public Class CheckoutResponse

    ''' <summary>
    ''' Indicates whether or not the record was checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property IsCheckedOut As Boolean

    ''' <summary>
    ''' The full name of the user who is currently checkout out
    ''' </summary>
    ''' <returns></returns>
    Public Property UserFullName As String

    ''' <summary>
    ''' The workstation that is currently checkout out
    ''' </summary>
    ''' <returns></returns>
    Public Property Workstation As String

    ''' <summary>
    ''' The date/time at which the record was either checked out or last changed
    ''' while checked out (i.e. document added, snapshot of document type page added, etc.)
    ''' </summary>
    ''' <returns></returns>
    Public Property ChangeDateTime As DateTime?

    ''' <summary>
    ''' Indicates whether or not changes have been made to the record since the
    ''' passed in access date.
    ''' </summary>
    ''' <param name="accessDate"></param>
    ''' <returns></returns>
    Public Function HasChanges(accessDate As DateTime) As Boolean
        ' With no change time recorded, no change can be reported.
        If Not ChangeDateTime.HasValue Then Return False
        ' Strictly later only: a change stamped exactly at accessDate counts as seen. Access 10:00
        ' and change 10:05 gives True. DateTime comparison ignores Kind, so both values need the
        ' same time basis.
        Return accessDate < ChangeDateTime.Value
    End Function
End Class
End Namespace
