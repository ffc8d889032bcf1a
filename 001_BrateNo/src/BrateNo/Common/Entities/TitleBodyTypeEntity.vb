' Holds a title body type. Its four shared properties implement ITitleLookup, so it can be handled
' through that interface alongside the other title lookups.
Namespace BrateNo.Common.Entities

    Public Class TitleBodyTypeEntity
        Implements BrateNo.Common.Interfaces.ITitleLookup

#Region "Public Property"

        Public Property Id As Integer Implements BrateNo.Common.Interfaces.ITitleLookup.Id

        Public Property Code As String Implements BrateNo.Common.Interfaces.ITitleLookup.Code

        Public Property Name As String Implements BrateNo.Common.Interfaces.ITitleLookup.Name

        Public Property Active As Boolean? Implements BrateNo.Common.Interfaces.ITitleLookup.Active

        ''' <summary>
        ''' Not part of ITitleLookup, so code that holds only the interface cannot read this
        ''' nullable flag.
        ''' </summary>
        Public Property UseVinCheck As Boolean?

#End Region

    End Class

End Namespace
