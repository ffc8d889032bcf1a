' Holds one temporary e-recording field value for an e-package. It carries the field type key, an
' optional loaded field type object and a sequence number.
Namespace BrateNo.Common.Entities

    Public Class TemporaryERecordingDocumentFieldEntity

#Region "Public Property"

        Public Property TemporaryERecordingFieldID As Integer

        Public Property EPackageId As Integer

        Public Property ERecordingDocTempFieldID As Integer

        ''' <summary>
        ''' Kept apart from ERecordingDocTempFieldID; the caller must keep the key and this object
        ''' matching.
        ''' </summary>
        Public Property ERecordingDocTempFieldTypeEntity As ERecordingDocTempFieldTypeEntity

        Public Property SequenceNumber As Integer

        Public Property FieldValue As String

#End Region

    End Class

End Namespace
