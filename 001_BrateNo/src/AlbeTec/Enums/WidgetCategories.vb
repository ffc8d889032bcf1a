' Defines widget categories; General is 1, so an unset zero value matches no category.
Namespace BrateNo.Common.Enums
    Public Enum WidgetCategories
        General = 1
    End Enum
End Namespace
