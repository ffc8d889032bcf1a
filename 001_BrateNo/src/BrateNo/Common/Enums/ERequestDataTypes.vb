' Data types for eRequest fields, with explicit values 1 to 7 and labels, so zero names no type.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' API_ERequestTypeField.Data_Type
    ''' </summary>
    Public Enum ERequestDataTypes
        <Description("Text")> Text = 1
        <Description("Date")> [Date] = 2
        <Description("Date & Time")> [DateTime] = 3
        <Description("List")> List = 4
        <Description("Currency")> Currency = 5
        <Description("Integer")> [Integer] = 6
        <Description("Yes/No")> [Boolean] = 7
''' <summary>
''' These four have no label and take implicit values 8 to 11 after Boolean.
''' </summary>
BitField
CodeSetTable
[Decimal]
[String]
    End Enum
End Namespace
