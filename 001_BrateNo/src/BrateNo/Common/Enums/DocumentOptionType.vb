' Document option kinds numbered implicitly, from DocumentNumber at 1 to ReceivedDate at 27.
Namespace BrateNo.Common.Enums
    Public Enum DocumentOptionType
        DocumentNumber = 1
        Instrument
        DocumentDate
        RecordDate
        RecordTime
        Pages
        Grantor
        Grantee
        VolCert
        Book
        Page
        FileNumber
        Consideration
        MortgageAmount
        ExpirationDate
        Description
        Notes
        Classes
        Returned
        Validated
        SectionEnd 'Used for edit screen - separates sections
        ''' <summary>
        ''' Members after SectionEnd (21) count on from 22, so inserting one earlier renumbers every
        ''' later one.
        ''' </summary>
        InternalNotes
        Source
        ReturnMethod
        ReceivedFrom
        GovernmentLots
        ReceivedDate
    End Enum
End Namespace
