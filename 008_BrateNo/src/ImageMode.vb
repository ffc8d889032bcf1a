' Image viewer modes backed by Long. Each has an explicit value running from 0 to 20 with no gaps,
' so stored or compared numbers stay fixed if members are reordered.
Namespace BrateNo
Public Enum ImageMode As Long
  SelectTool = 0
  Drag = 1
  ZoomIn = 2
  ZoomOut = 3
  Annotate = 4
  Zoom = 5
  Magnify = 6
  AnnRedact = 7
  AnnNote = 8
  CopyImageTool = 9
  CopyTextTool = 10
  Dilate = 11
  Erode = 12
  CropTool = 13
  ' Selects the current tool
  CurrentTool = 14
  PanTool = 15
  AnnHighlight = 16
  AnnHotspot = 17
  AnnLine = 18
  DilationRegion = 19
  ErosionRegion = 20
End Enum
End Namespace
