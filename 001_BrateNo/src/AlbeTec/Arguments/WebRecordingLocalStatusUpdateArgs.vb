' Pairs a package number with its web recording status enum value.
Imports AlbeTec.Enums

Namespace AlbeTec.Arguments
Public Class WebRecordingLocalStatusUpdateArgs
    Public Property PackageNumber As String
    Public Property WebRecordingStatus As WebRecordingPackageStatus
End Class
End Namespace
