' Links a state deed type to an instrument, holding both the foreign key and an optional loaded
' object for each side.
Namespace BrateNo.Common.Entities

    Public Class StateDeedTypeAssociationEntity

#Region "Public Property"

        Public Property StateDeedTypeAssociationId As Integer

        Public Property StateDeedTypeId As Integer

        ''' <summary>
        ''' Nothing in this class keeps StateDeedTypeId and StateDeedTypeEntity.StateDeedTypeId
        ''' matching; the caller must keep them in step.
        ''' </summary>
        Public Property StateDeedTypeEntity As StateDeedTypeEntity

        Public Property InstrumentId As Integer

        Public Property InstrumentEntity As InstrumentEntity

#End Region

    End Class

End Namespace
