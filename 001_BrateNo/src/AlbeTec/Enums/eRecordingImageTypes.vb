Namespace AlbeTec.Enums
''' <summary>
''' Types of images that eRecording can have.
'''
''' note:  If adding/removing or changing add to BrateNo database table
''' enumeration and bring middle tier up to date.
''' </summary>
''' <remarks></remarks>
Public Enum eRecordingImageTypes
	'note:  If adding/removing or changing add to BrateNo database table
	'enumeration and bring middle tier up to date.
	Primary = 1
	''' <summary>
	''' The values are explicit, so reordering the members does not change their numbers.
	''' </summary>
	Helper = 2
End Enum
End Namespace
