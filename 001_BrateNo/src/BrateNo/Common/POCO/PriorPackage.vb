' Holds a rejected prior package's number, rejection time and details, plus its document
' rejections, which are supplied as a query and read back as a cached list.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Namespace BrateNo.Common.POCO
Public Class PriorPackage
    Public Property PackageNumber As String
    Public Property RejectedOn As DateTime
    Public Property Details As String

    'the queryable list of rejections
    Public Property QDocumentRejections As Linq.IQueryable(Of DocumentRejection)

    Public Property PriorPackageNumber As String

    Private _rejections As List(Of DocumentRejection) = Nothing

    Public ReadOnly Property DocumentRejections As List(Of DocumentRejection)
        Get
            ' The query runs only on the first read, and a null query at that point throws; later
            ' reads reuse this list even if the query is reassigned.
            If _rejections Is Nothing Then
                _rejections = Me.QDocumentRejections.ToList
            End If
            Return _rejections
        End Get
    End Property

End Class
End Namespace
