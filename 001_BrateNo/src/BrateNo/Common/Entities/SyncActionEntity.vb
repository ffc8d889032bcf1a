' Holds a sync action identifier and the text that describes it.
Namespace BrateNo.Common.Entities

    Public Class SyncActionEntity

#Region "Public Property"

        Public Property ActionID As Integer

        Public Property ActionDescription As String

#End Region

    End Class

End Namespace
