Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' Only used for manipulating fields that are present in eRecordInstrumentCodes mapped tables.
    ''' </summary>
    Public Enum ERecordingDocTempFieldTypes
        ''' <summary>
        ''' InternalNotes is 1 and InstrumentCode 2, so 0 names no field.
        ''' </summary>
        InternalNotes = 1
        InstrumentCode
    End Enum

End Namespace
