Namespace AlbeTec.Enums
''' <summary>
''' Operators used in a search.
''' </summary>
''' <remarks></remarks>
Public Enum SearchOperators
	''' <summary>
	''' The members are prefixed because And and Or are Visual Basic keywords. The values are 1 and
	''' 2.
	''' </summary>
	OperatorAnd = 1
	OperatorOr
End Enum
End Namespace
