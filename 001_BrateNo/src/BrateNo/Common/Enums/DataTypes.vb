' Field data types numbered implicitly from 0. The first six get display labels from Description
' attributes.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum DataTypes
        <Description("Text")> text
        <Description("Date")> [date]
        <Description("List")> list
        <Description("Currency")> curr
        <Description("Integer")> int
        <Description("Yes/No")> [bool]
''' <summary>
''' These three have no label and take 6, 7 and 8.
''' </summary>
Currency
[Decimal]
[Integer]
    End Enum
End Namespace
