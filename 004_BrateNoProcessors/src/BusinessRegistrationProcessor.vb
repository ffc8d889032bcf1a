' Looks up a business registration id from a document id by passing the call to a data-access
' object that is built only on first use. Both constructors set up the same lazy loader. The one
' taking a connection string stores it so the loader can pass it on. The parameterless one leaves
' it unset, so the data-access object's parameterless constructor is used instead.
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL

Public Class BusinessRegistrationProcessor

#Region "DALS"

    ''' <summary>
    ''' Nothing is created until Value is first read, so building this processor does no data-access
    ''' setup.
    ''' </summary>
    Private _businessRegistrationDal As Lazy(Of BusinessRegistrationDal)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Default constructor.
    ''' </summary>
    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Public Sub New()
        _InitializeDals()
    End Sub

    ''' <summary>
    ''' Constructor that uses the given connection string.
    ''' </summary>
    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Public Sub New(ByVal connectionString As String)
        ' The field is ReadOnly and can only be set here; the lazy loader reads it later, on first
        ' use.
        _connectionString = connectionString
        _InitializeDals()
    End Sub

#End Region

    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.SimpleDelegation)>
    Public Function GetBusinessRegistrationIdByDocumentId(ByVal documentId As Integer) As Integer

        ' The first call to any method here creates the data-access object through
        ' _LoadBusinessRegistrationDal; later calls reuse it.
        Return _businessRegistrationDal.Value.GetBusinessRegistrationIdByDocumentId(documentId)

    End Function

#Region "Private helper methods"

    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Private Sub _InitializeDals()

        _businessRegistrationDal = New Lazy(Of BusinessRegistrationDal)(Function() _LoadBusinessRegistrationDal())

    End Sub

    Private ReadOnly _connectionString As String

    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Private Function _LoadBusinessRegistrationDal() As BusinessRegistrationDal
        ' A null, empty or whitespace-only string such as "  " falls back to the parameterless
        ' constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New BusinessRegistrationDal()
        End If
        Return New BusinessRegistrationDal(_connectionString)
    End Function

#End Region

End Class
