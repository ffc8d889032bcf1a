' Holds three settings, two tagged with application or workstation OptionInfo scopes, one
' untagged.
Namespace BrateNo.Options
Public Class TitlesOptions
    <OptionInfo(OptionScopes.Application)> _
    Public Property ThatOneSetting As String
    Public Property AnotherOneNoAtt As Integer
    <OptionInfo(OptionScopes.Workstation)> _
    Public Property HeresASetting As Boolean
End Class
End Namespace
