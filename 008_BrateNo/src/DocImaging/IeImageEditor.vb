Namespace BrateNo.DocImaging
''' <summary>
''' An image editor whose mouse tool can be chosen.
''' </summary>
Public Interface IeImageEditor
  Property EditorTool As EditorToolEnum
End Interface
End Namespace
