' Maps race categories to single-character export codes held in Description attributes.
Namespace BrateNo.Common
    Public Enum MissouriRaceExportValues
        <ComponentModel.Description("0")> OtherAsianOrPacificIslander = 0
        <ComponentModel.Description("1")> White = 1
        <ComponentModel.Description("2")> Black = 2
        <ComponentModel.Description("3")> AmericanIndian = 3
        <ComponentModel.Description("4")> Chinese = 4
        <ComponentModel.Description("5")> Japanese = 5
        <ComponentModel.Description("6")> Hawaiian = 6
        <ComponentModel.Description("7")> OtherEntries = 7
        <ComponentModel.Description("8")> Filipino = 8
        ''' <summary>
        ''' From here on, the numeric values jump to 101 and up while the codes become letters.
        ''' Exports must therefore read the Description and not the number: Korean is 102 but
        ''' exports as B.
        ''' </summary>
        <ComponentModel.Description("A")> AsianIndian = 101
        <ComponentModel.Description("B")> Korean = 102
        <ComponentModel.Description("C")> Samoan = 103
        <ComponentModel.Description("D")> Vietnamese = 104
        <ComponentModel.Description("E")> Guamanian = 105
        <ComponentModel.Description("F")> MultiRacial = 106
        ''' <summary>
        ''' This category exports as an ampersand.
        ''' </summary>
        <ComponentModel.Description("&")> UnknownNotStatedOrNotClassifiable = 107
    End Enum
End Namespace
