' Holds one Torrens certificate record as plain properties with no behavior, mixing required
' values with nullable ones that may be Nothing.
Namespace BrateNo.Common.Entities
    Public Class TorrensCertificateEntity
        Public Property CertificateID As Integer

        Public Property DeedDocumentID As Nullable(Of Integer)

        ''' <summary>
        ''' Every string property in this class defaults to an empty string, so a new instance
        ''' returns "" rather than Nothing until code assigns it.
        ''' </summary>
        Public Property CertificateNumber As String = String.Empty

        ''' <summary>
        ''' CertificateDate is a non-nullable Date, so an unset value reads as Date.MinValue rather
        ''' than as missing.
        ''' </summary>
        Public Property CertificateDate As Date

        Public Property CertificateType As Nullable(Of Integer)

        Public Property CreatedByUser As String = String.Empty

        Public Property Owner As String = String.Empty

        Public Property OwnerAddress As String = String.Empty

        Public Property OwnerCity As String = String.Empty

        Public Property OwnerCounty As String = String.Empty

        Public Property OwnerState As Nullable(Of Integer)

        Public Property OwnerType As String = String.Empty

        Public Property ConsiderationType As Nullable(Of Integer)

        ''' <summary>
        ''' Consideration is nullable, so Nothing means no amount was given and stays distinct from
        ''' an amount of 0.
        ''' </summary>
        Public Property Consideration As Nullable(Of Decimal)

        Public Property Legal As String = String.Empty

        ''' <summary>
        ''' Status is a plain Integer, so a new instance reads 0 until code assigns it.
        ''' </summary>
        Public Property Status As Integer

        Public Property CancelledDate As Nullable(Of Date)

        ''' <summary>
        ''' CancelledByUser is a nullable Integer, while CreatedByUser is a String, so the two
        ''' cannot be compared or copied without conversion.
        ''' </summary>
        Public Property CancelledByUser As Nullable(Of Integer)

        Public Property OwnerZip As String = String.Empty

        Public Property RecordedDocID As Nullable(Of Integer)

        Public Property FileNumber As String = String.Empty

        Public Property Volume As String = String.Empty

        Public Property Page As String = String.Empty

        Public Property Notes As String = String.Empty

        Public Property TypeReferenceNumber As String = String.Empty

        Public Property AutoUpdateDocument As Nullable(Of Boolean)

        Public Property LastModDateTime As Nullable(Of Date)


    End Class
End Namespace
