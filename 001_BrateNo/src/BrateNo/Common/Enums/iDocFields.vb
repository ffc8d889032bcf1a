' Lists index field kinds with implicit values that count up from none = 0 to VIN = 22, so
' inserting a member shifts every value after it.
Namespace BrateNo.Common.Enums
Public Enum iDocFields

    none
    custom1
    custom2
    custom3
    assessor
    city
    subdivision
    lot
    block
    section
    township
    range
    ''' <summary>
    ''' The brackets only escape the identifier, and the value stays 12.
    ''' </summary>
    [abstract]
    survey
    description
    vrgrid
    legalnotes
    docnotes
    instrumentgroup
    volcert
    book
    page
    VIN
End Enum
End Namespace
