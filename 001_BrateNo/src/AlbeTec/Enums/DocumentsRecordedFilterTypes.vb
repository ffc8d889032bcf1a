' Lists the filter kinds for recorded-document queries; None is the zero default, and its
' description reads as a selection prompt.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum DocumentsRecordedFilterTypes
        <Description("Select Filter Type")>
        None
        <Description("Department")>
        Department
        <Description("Book Type")>
        BookType
        <Description("Instrument Group")>
        InstrumentGroups
    End Enum

End Namespace
