' Holds one recorded document for volume-by-source data, with its date also held as separate
' month, year, hour, day and week-start fields.
Namespace BrateNo.Common.POCO
    Public Class InitialRecordingVolumeBySourceDataPoint
        Public Property DateRecorded As Date
        Public Property DocumentId As Integer
        Public Property ERecordingVendor As String
        Public Property Source As String
        Public Property Month As Integer
        Public Property Year As Integer
        Public Property Hour As Integer

        ''' <summary>
        ''' Stored apart from DateRecorded, and this class neither derives it nor checks it.
        ''' </summary>
        Public Property BeginningOfWeek As Date

        Public Property Day As Integer

        Public Property IsERecorded As Boolean

    End Class

End Namespace
