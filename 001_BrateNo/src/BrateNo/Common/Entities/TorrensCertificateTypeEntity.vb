' Declares two lookup records: a certificate type with a name, optional active flag and optional
' report and internal type ids, and an internal type with only an id and name.
Namespace BrateNo.Common.Entities
    Public Class TorrensCertificateTypeEntity
        Public Property CertificateTypeID As Integer

        Public Property CertificateTypeName As String

        Public Property Active As Nullable(Of Boolean)

        Public Property ReportDefinitionID As Nullable(Of Integer)

        ''' <summary>
        ''' Unlike the Integer InternalTypeID of TorrensCertificateInternalTypeEntity, this one is
        ''' nullable and may be Nothing.
        ''' </summary>
        Public Property InternalTypeID As Nullable(Of Integer)
    End Class

    Public Class TorrensCertificateInternalTypeEntity
        Public Property InternalTypeID As Integer

        Public Property Name As String
    End Class
End Namespace
