Namespace BrateNo
''' <summary>
''' Options used to define the document navigation criteria
''' </summary>
''' <remarks></remarks>
Public Enum DocNavigationSort
  ''' <summary>
  ''' RecordDate is 0, the value when no sort has been set.
  ''' </summary>
  RecordDate
  DocNumber
  BookPage
  SearchGrid
End Enum
End Namespace
