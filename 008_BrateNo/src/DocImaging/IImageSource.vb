Namespace BrateNo.DocImaging
''' <summary>
''' One page of an image list: where it came from, how it is kept, and its image.
''' </summary>
Public Interface IImageSource
  ReadOnly Property SourceType As ImageSourceTypeEnum
  ReadOnly Property SourceMode As ImageSourceModes
  Function GetImage() As System.Drawing.Bitmap
End Interface
End Namespace
