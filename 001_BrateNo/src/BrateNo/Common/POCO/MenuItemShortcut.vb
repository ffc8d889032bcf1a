' Describes one menu shortcut: its text, link, type, menu item, security key and grid cell
' position, marked for .NET serialization and DevExpress layout serialization.
Imports DevExpress.Utils.Serializing

Namespace BrateNo.Common.POCO
    <Serializable()>
    Public Class MenuItemShortcut
        ''' <summary>
        ''' The DevExpress serializer writes only properties with XtraSerializableProperty, so a new
        ''' property needs this attribute to be saved.
        ''' </summary>
        <XtraSerializableProperty>
        Public Property DisplayText As String

        <XtraSerializableProperty>
        Public Property LinkURL As String

        <XtraSerializableProperty>
        Public Property MenuItemTypeID As Enums.MenuItemTypes

        <XtraSerializableProperty>
        Public Property CellColumn As Integer

        <XtraSerializableProperty>
        Public Property CellRow As Integer

        <XtraSerializableProperty>
        Public Property SecurityKey As String

        <XtraSerializableProperty>
        Public Property MenuItemID As Enums.MenuItems
    End Class

End Namespace
