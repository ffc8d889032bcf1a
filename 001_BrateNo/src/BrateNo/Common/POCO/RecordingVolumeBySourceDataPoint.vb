' Chart data points of recording counts per date and source. Each point can carry a per-vendor
' breakdown of its count.
Namespace BrateNo.Common.POCO
Public Class RecordingVolumeBySourceDataPoint
    Public Property Argument As Date
    Public Property Value As Integer
    Public Property Source As String
    ''' <summary>
    ''' Created empty with each instance, so callers can add to it without a Nothing check.
    ''' </summary>
    Public Property eRecordingVendorBreakdown As New List(Of RecordingVolumeBySourceERecordingBreakdown)
    Public Property IsERecorded As Boolean
    Public Property LabelText As String
End Class
Public Class RecordingVolumeBySourceERecordingBreakdown
    Public Property VendorName As String
    Public Property DocumentCount As Integer
End Class
End Namespace
