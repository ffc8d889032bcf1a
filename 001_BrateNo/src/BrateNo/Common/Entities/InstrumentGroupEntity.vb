' Holds a named instrument group with an id and description.
Namespace BrateNo.Common.Entities
    Public Class InstrumentGroupEntity
        Public Property InstrumentGroupId As Integer
        Public Property Name As String
        Public Property Description As String
    End Class

End Namespace
