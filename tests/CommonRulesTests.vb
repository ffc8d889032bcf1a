Imports BrateNo.Common.Core.Extensions
Imports Xunit

''' <summary>The string rules of the common library (001) that names, file names and web calls rest on.</summary>
Public Class CommonRulesTests

    <Fact>
    Public Sub ReplaceCaseInsensitiveResumesAfterTheInsertedText()
        ' The match ignores case ("X" is replaced), and the search resumes after each inserted
        ' "xx", so the text it inserts is never matched again.
        Assert.Equal("axxbxx", "aXbx".ReplaceCaseInsensitive("x", "xx"))
        Assert.Equal("Smith & Jones", "Smith AND Jones".ReplaceCaseInsensitive(" and ", " & "))
    End Sub

    <Fact>
    Public Sub InvalidWindowsCharactersAreReplaced()
        ' Each of "/", ":" and "|" becomes "_", while spaces and other characters stay.
        Assert.Equal("2024_01_05 Deed_ A_B", "2024/01/05 Deed: A|B".ReplaceInvalidWindowsCharacters("_"))
    End Sub

    <Fact>
    Public Sub TruncateKeepsShortValuesAndCutsLongOnes()
        Assert.Equal("ABC", "ABC".Truncate(5))
        ' Values longer than the limit are cut to its first characters; shorter ones come back
        ' unchanged.
        Assert.Equal("ABCDE", "ABCDEFG".Truncate(5))
    End Sub

    <Fact>
    Public Sub CleanInvalidXmlCharsKeepsCharactersAboveTheBasicPlane()
        Dim name = "Smith " & Char.ConvertFromUtf32(&H2000B)
        ' The supplementary character is a surrogate pair and must survive intact, while the
        ' control character ChrW(1) is removed.
        Assert.Equal(name, BrateNo.Common.Core.XmlHelpers.CleanInvalidXmlChars(name & ChrW(1)))
    End Sub

    <Fact>
    Public Sub UrlEncodeUppercasesOnlyTheHexDigits()
        ' A space becomes "+", and only the escape's hex digits are uppercased, giving "%2F".
        Assert.Equal("a%2Fb+c", "a/b c".UppercaseURLEncode())
    End Sub

End Class
