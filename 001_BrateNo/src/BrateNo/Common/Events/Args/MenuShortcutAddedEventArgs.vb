' Settable data describing an added menu item: its text, type, security key and id.
Namespace BrateNo.Common.Events.Args
    Public Class MenuShortcutAddedEventArgs

        Public Sub New()
            ' A String property already starts as Nothing, so this only states that default
            ' explicitly.
            AddedCommand = Nothing
        End Sub

        Property DisplayText As String

        Property MenuItemType As Enums.MenuItemTypes

        Property SecurityKey As String

        Property MenuItemId As Integer

        Property AddedCommand As String
    End Class
End Namespace
