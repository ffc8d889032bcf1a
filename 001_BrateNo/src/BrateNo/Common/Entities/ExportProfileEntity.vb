' Stores one export profile as plain auto-properties. LastExport is nullable, so Nothing stays
' distinct from any date, and each filter list is held as a single string.
Namespace BrateNo.Common.Entities
    Public Class ExportProfileEntity
        Public Property ProfileID As Integer
        Public Property Name As String
        Public Property LastExport As Date?
        Public Property DeptFilterList As String
        Public Property ControlState As String
        Public Property Workstation As String
        Public Property ClassFilterList As String
        Public Property Username As String
        Public Property Password As String
    End Class
End Namespace
