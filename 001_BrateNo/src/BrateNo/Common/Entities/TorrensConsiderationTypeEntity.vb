' Holds a Torrens consideration type, with a nullable active flag that can be left unset.
Namespace BrateNo.Common.Entities

    Public Class TorrensConsiderationTypeEntity

#Region "Public Property"

        Public Property ConsiderationId As Integer

        Public Property Name As String

        Public Property Active As Boolean?

#End Region

    End Class

End Namespace
