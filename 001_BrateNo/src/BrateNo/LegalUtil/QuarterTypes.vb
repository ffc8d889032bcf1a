Namespace BrateNo.LegalUtil

    ''' <summary>
    ''' A section's quarters by their numbers, 1 2 / 3 4 (NW NE / SW SE), as Pattern.SetQuarter
    ''' takes them.
    ''' </summary>
    Public Enum QuarterTypes
        Q1 = 1
        Q2 = 2
        Q3 = 3
        Q4 = 4
    End Enum

End Namespace
