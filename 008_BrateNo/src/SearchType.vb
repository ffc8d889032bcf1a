Namespace BrateNo
''' <summary>
''' Used to filter the various search types
''' </summary>
''' <remarks></remarks>
Public Enum SearchType
	Contains = 0
	BeginsWith = 1
	EndsWith = 2
	Smart = 3
	Equals = 4
  ''' <summary>
  ''' No explicit value, so this follows Equals and is 5.
  ''' </summary>
  ContainsAllFromList
End Enum
End Namespace
