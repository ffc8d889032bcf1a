' Holds a title model. Each property implements the matching ITitleLookup member, so it can be
' passed wherever that interface is expected.
Namespace BrateNo.Common.Entities

    Public Class TitleModelEntity
        Implements BrateNo.Common.Interfaces.ITitleLookup
#Region "Public Property"

        Public Property Id As Integer Implements BrateNo.Common.Interfaces.ITitleLookup.Id

        Public Property Code As String Implements BrateNo.Common.Interfaces.ITitleLookup.Code

        Public Property Name As String Implements BrateNo.Common.Interfaces.ITitleLookup.Name

        ''' <summary>
        ''' Nullable, so callers must treat Nothing as its own state, not as False.
        ''' </summary>
        Public Property Active As Boolean? Implements BrateNo.Common.Interfaces.ITitleLookup.Active

#End Region

    End Class

End Namespace
