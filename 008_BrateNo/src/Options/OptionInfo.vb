' An attribute that tags an option property with the scope that OptionRepository reads when it
' inspects an options type.
Imports AlbeTec.Imports.BrateNoTypes

Namespace BrateNo.Options
    Public Class OptionInfo
        Inherits Attribute

        Property Scope As OptionScopes

        Public Sub New(scope As OptionScopes)
            Me.Scope = scope
        End Sub
    End Class
End Namespace
