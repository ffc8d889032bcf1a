' Names where an image comes from: a file, a memory stream or an image object.
Namespace BrateNo.DocImaging
Public Enum ImageSourceTypeEnum
  File
  MemoryStream
  ImageObject
End Enum
End Namespace
