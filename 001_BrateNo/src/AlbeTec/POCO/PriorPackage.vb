' Describes a rejected package and the rejection reason for each of its documents, loading those
' reasons once from a query.
Namespace AlbeTec.POCO
    Public Class PriorPackage
        ''' <summary>
        ''' Stays Nothing until DocumentRejections is first read.
        ''' </summary>
        Private _rejections As List(Of DocumentRejection) = Nothing
        Public Property PackageNumber As String
        Public Property RejectedOn As DateTime
        Public Property Details As String
        Public Property QDocumentRejections As IQueryable(Of DocumentRejection)
        Public Property PriorPackageNumber As String

        Public ReadOnly Property DocumentRejections As List(Of DocumentRejection)
            Get
                ' The first read runs the query with ToList and caches the list, so later changes
                ' to the query or its source are not seen; QDocumentRejections must be set before
                ' then, or ToList throws.
                If _rejections Is Nothing Then
                    _rejections = QDocumentRejections.ToList
                End If
                Return _rejections
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Pairs a document sequence number with the reason it was rejected.
    ''' </summary>
    Public Class DocumentRejection
        Public Property DocumentSequence As Integer
        Public Property RejectedReason As String
    End Class

End Namespace
