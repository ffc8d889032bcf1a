Namespace BrateNo
''' <summary>
''' Patterns used while looking for a specific patterns in the text.
''' </summary>
''' <remarks></remarks>
Public Enum PatternType
  None
  NumberLetterNumber
  LetterNumberLetter
  NumberLetter
  LetterNumber
  Number
  Letter
End Enum

''' <summary>
''' Starts at 1 with LeftNumber, so RightLetter is 6 and 0 has no name.
''' </summary>
Public Enum CharacterLocation
  LeftNumber = 1
  MiddleNumber
  RightNumber
  LeftLetter
  MiddleLetter
  RightLetter
End Enum

Public Enum AdditionalCharacterType
  None
  Dash
  Percent
End Enum

''' <summary>
''' Declared As Integer. Standard is 0, the value of an unset field.
''' </summary>
Public Enum SortTypeEnum As Integer
  ''' <summary>
  ''' Default sort order
  ''' </summary>
  Standard = 0
  ''' <summary>
  ''' Numbers padded with the appropriate padding
  ''' </summary>
  Padded = 1
End Enum

End Namespace
