Namespace BrateNo.Common.POCO
''' <summary>
''' Represents an item that is currently checked out.
''' </summary>
Public Class CheckOutItem
    ''' <summary>
    ''' The checkout id
    ''' </summary>
    ''' <returns></returns>
    Public Property CheckoutID As Integer

    ''' <summary>
    ''' The RecordingType that is checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property RecordTypeId As Integer

    ''' <summary>
    ''' The Recording Number of the recording type that is checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property RecordNumber As String

    ''' <summary>
    ''' The itemId associated with a RecordingType that is checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property ItemID As Integer

    ''' <summary>
    ''' The full name of the user who has the RecordingType checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property FullName As String

    ''' <summary>
    ''' When the checkout expires
    ''' </summary>
    ''' <returns></returns>
    Public Property Expires As String

    ''' <summary>
    ''' The workstation of the user who has the RecordingType checked out
    ''' </summary>
    ''' <returns></returns>
    Public Property Workstation As String

    ''' <summary>
    ''' A human friendly version of the RecordingType
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property RecordType As String
        Get
            ' Maps the stored record type id to a display name. The ids are not contiguous: 1, 4,
            ' 0, negatives and anything above 8 all fall to "None", so a new record type shows as
            ' "None" until a case is added here.
            Select Case RecordTypeId
                Case 2
                    Return "Document"
                Case 7
                    Return "eRecording Package"
                Case 5
                    Return "Marriage License"
                Case 3
                    Return "Receipt"
                Case 6
                    Return "Torrens Certificate"
                Case 8
                    Return "Title"
                Case Else
                    Return "None"
            End Select
        End Get
    End Property
End Class
End Namespace
