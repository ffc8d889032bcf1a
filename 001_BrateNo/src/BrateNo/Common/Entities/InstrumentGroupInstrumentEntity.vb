' Join record linking one instrument to one instrument group, with its own id.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Entities
    Public Class InstrumentGroupInstrumentEntity
        Public Property InstrumentGroupInstrumentId As Integer
        Public Property InstrumentGroupId As Integer
        Public Property InstrumentId As Integer

    End Class
End Namespace
