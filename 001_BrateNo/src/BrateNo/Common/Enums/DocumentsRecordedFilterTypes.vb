Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' DateFilter (How To Add Filters): Enums
    ''' </summary>
    Public Enum DocumentsRecordedDateFilters
        ''' <summary>
        ''' Custom is 0, so an unset date filter means a custom range that needs its own dates.
        ''' </summary>
        <Description("Custom date range...")> Custom = 0
        <Description("Today")> Today = 1
        <Description("Yesterday")> Yesterday = 2
        <Description("This Week")> ThisWeek = 3
        <Description("Last Week")> LastWeek = 4
        <Description("This Month")> ThisMonth = 5
        <Description("Last Month")> LastMonth = 6
        <Description("Last Month through this date")> LastMonthThroughThisDate = 7
        <Description("This Year")> ThisYear = 8
        <Description("Last Year")> LastYear = 9
        <Description("Last Year through this date")> LastYearThroughThisDate = 10
    End Enum

    ''' <summary>
    ''' eRecording v4 Beta Dashboard > Filter (Document Source) Dropdown
    ''' </summary>
    Public Enum DocumentsRecordedDocumentSourceFilters
        ''' <summary>
        ''' 0 carries the prompt text, so an unset value shows the unselected prompt rather than a
        ''' source.
        ''' </summary>
        <Description("Select Submission Type")> none = 0
        <Description("eRecorded")> eRecorded = 1
        <Description("Paper")> paper = 2
    End Enum

    ''' <summary>
    ''' AdvancedFilter (How To Add Filters): Enums
    ''' </summary>
    Public Enum DocumentsRecordedFilterTypes
        ''' <summary>
        ''' None at 0 is the prompt entry; real filter types start at 1.
        ''' </summary>
        <Description("Select Filter Type")> None = 0
        <Description("Department")> Department = 1
        <Description("Book Type")> BookType = 2
        <Description("Instrument Group")> InstrumentGroups = 3
    End Enum

    ''' <summary>
    ''' OverTimeBreakdown Mode type.
    ''' </summary>
    Public Enum DocumentsRecordedOverTimeBreakdownType
        ''' <summary>
        ''' Year is 0 through Hour at 3, ordered from coarsest to finest.
        ''' </summary>
        Year
        Month
        Day
        Hour
    End Enum

    ''' <summary>
    ''' OverTime multi-year filter options in the Recorded Documents Modal.
    ''' </summary>
    Public Enum DocumentsRecordedOverTimeMultiYearFilters
        ''' <summary>
        ''' The value is not the year count: LastFive is 2 and LastTen is 3.
        ''' </summary>
        <Description("Last 2 years")> LastTwo = 1
        <Description("Last 5 years")> LastFive = 2
        <Description("Last 10 years")> LastTen = 3
    End Enum
End Namespace
