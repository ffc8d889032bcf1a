' Holds a sync item type identifier and its name.
Namespace BrateNo.Common.Entities

    Public Class SyncItemTypeEntity

#Region "Public Property"

        Public Property TypeID As Integer

        Public Property TypeName As String

#End Region

    End Class

End Namespace
