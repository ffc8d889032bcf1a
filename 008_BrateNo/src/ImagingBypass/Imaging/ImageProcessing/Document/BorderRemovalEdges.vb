' Edges are bits: Left 1, Right 2, Top 4, Bottom 8. Horizontal is 1 Or 2 = 3, Vertical is 4 Or 8 =
' 12, and AllSides is 15.
Namespace BrateNo.ImagingBypass.Imaging.ImageProcessing.Document
Public Enum BorderRemovalEdges
  AllSides = 15
  Bottom = 8
  Horizontal = 3
  Left = 1
  Right = 2
  Top = 4
  Vertical = 12
End Enum
End Namespace
