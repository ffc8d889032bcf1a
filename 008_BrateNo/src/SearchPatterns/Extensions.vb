Namespace BrateNo.SearchPatterns
Public Module Extensions
#Region "AdditionalCharacterType"
    ''' <summary>
    ''' Values other than Dash and Percent give an empty string, so adding them to text adds
    ''' nothing.
    ''' </summary>
    Public Function ToString(additionalCharacter As AdditionalCharacterType) As String
        Select Case additionalCharacter
            Case AdditionalCharacterType.Dash
                Return "-"
            Case AdditionalCharacterType.Percent
                Return "%"
            Case Else
                Return String.Empty
        End Select
    End Function
#End Region

End Module
End Namespace
