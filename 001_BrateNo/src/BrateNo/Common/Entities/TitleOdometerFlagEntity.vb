' Holds a title odometer flag. Each property implements the matching ITitleLookup member, so it
' can be handled through that interface.
Namespace BrateNo.Common.Entities

    Public Class TitleOdometerFlagEntity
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
