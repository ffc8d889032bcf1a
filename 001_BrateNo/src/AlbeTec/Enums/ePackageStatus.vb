Namespace AlbeTec.Enums
''' <summary>
''' eRecording package status.
''' </summary>
''' <remarks></remarks>
Public Enum ePackageStatus
    ''' <summary>
    ''' Only 0 and 4 are defined. Rejected here is 4, while WebRecordingPackageStatus.Rejected is 3.
    ''' </summary>
    None
	Rejected = 4
End Enum
End Namespace
