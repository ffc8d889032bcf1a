' Holds a sync process identifier and its name.
Namespace BrateNo.Common.Entities

    Public Class SyncProcessEntity

#Region "Public Property"

        Public Property ProcessID As Integer

        Public Property Name As String

#End Region

    End Class

End Namespace
