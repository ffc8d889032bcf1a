' Menu item categories, numbered 1 to 6, each with a display Description that can differ from the
' name, such as WebLink shown as User Links.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum MenuItemTypes
        <Description("Actions")> Actions = 1
        <Description("Configuration")> Configuration
        <Description("Reports")> Report
        <Description("User Links")> WebLink
        <Description("Directory Links")> DirectoryLink
        <Description("Searching")> Searching
    End Enum

End Namespace
