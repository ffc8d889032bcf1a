Namespace BrateNo
''' <summary>
''' eRecordingFirstPage is 0 and eRecordingAdditionalPages is 1.
''' </summary>
Public Enum MarginTypes
  eRecordingFirstPage
  eRecordingAdditionalPages
End Enum

''' <summary>
''' Used to indicat the source of the image.
''' </summary>
''' <remarks></remarks>
Public Enum ImageSourceModes
  ''' <summary>
  ''' Source image are temporary stored on hard drive accessed only by this object
  ''' </summary>
  ''' <remarks></remarks>
  CacheToDisk
  ''' <summary>
  ''' Source images are stored in mempory only during the life of this object
  ''' </summary>
  ''' <remarks></remarks>
  KeepInMemory
  ''' <summary>
  ''' Source images are read only from source file, no editing available
  ''' </summary>
  ''' <remarks></remarks>
  LinkToSourceFile
End Enum
End Namespace
