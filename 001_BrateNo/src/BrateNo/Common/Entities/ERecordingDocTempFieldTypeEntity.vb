' Holds one temporary e-recording field's identifier together with its field name.
Namespace BrateNo.Common.Entities

    Public Class ERecordingDocTempFieldTypeEntity

#Region "Public Property"

        Public Property ERecordingDocTempFieldID As Integer

        Public Property FieldName As String

#End Region

    End Class

End Namespace
