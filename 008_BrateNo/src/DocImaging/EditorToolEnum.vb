Namespace BrateNo.DocImaging
Public Enum EditorToolEnum
  ''' <summary>
  ''' Grab the press and move while retaining the single click.
  ''' </summary>
  ''' <remarks></remarks>
  Hand

  ''' <summary>
  ''' Select specific segments of annotations.
  ''' </summary>
  Selector

  ''' <summary>
  ''' Hand is 0, Selector is 1 and Magnify is 2.
  ''' </summary>
  Magnify
End Enum
End Namespace
