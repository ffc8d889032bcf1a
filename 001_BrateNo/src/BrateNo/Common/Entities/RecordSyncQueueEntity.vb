Namespace BrateNo.Common.Entities
''' <summary>
''' Entity to control record sync status for each document
''' </summary>
Public Class RecordSyncQueueEntity
    Public Property RecordSyncID As Integer
    Public Property DocumentID As Integer
    ''' <summary>
    ''' Nullable for back comaptibility
    ''' </summary>
    Public Property ImageID As Nullable(Of Integer)
    Public Property TypeID As Integer
    Public Property ActionID As Integer
    Public Property ProcessID As Integer
    Public Property DateTimeStamp As DateTime
    ''' <summary>
    ''' These strings start empty, so they are null only if later set to Nothing.
    ''' </summary>
    Public Property DepartmentName As String = String.Empty
    Public Property DocumentNumber As String = String.Empty
    Public Property LastCheckedDate As Nullable(Of DateTime)
    Public Property ResponseMessage As String = String.Empty
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so BatchId starts at 0 rather than null.
    ''' </summary>
    Public Property BatchId As Integer = Nothing
    ''' <summary>
    ''' Now is read as local time each time an instance is created.
    ''' </summary>
    Public Property BatchFromDate As DateTime = Now
End Class
End Namespace
