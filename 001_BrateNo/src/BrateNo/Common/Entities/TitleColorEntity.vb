' Holds a title color. Each property implements the matching ITitleLookup member, so callers can
' treat it through that interface.
Namespace BrateNo.Common.Entities

    Public Class TitleColorEntity
        Implements BrateNo.Common.Interfaces.ITitleLookup
#Region "Public Property"

        Public Property Id As Integer Implements Interfaces.ITitleLookup.Id

        Public Property Code As String Implements Interfaces.ITitleLookup.Code

        Public Property Name As String Implements Interfaces.ITitleLookup.Name

        ''' <summary>
        ''' Nullable, so Nothing is a third state apart from True and False.
        ''' </summary>
        Public Property Active As Boolean? Implements Interfaces.ITitleLookup.Active

#End Region

    End Class

End Namespace
