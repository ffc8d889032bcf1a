' Exposes item checkout operations (check out, check in, query status, list and delete checkouts)
' by forwarding each call unchanged to a single CheckoutDal. The DAL is not built in the
' constructors: `_InitializeDals` wraps a factory in a Lazy, so the first call to any data method
' creates it and later calls reuse the same instance. Which DAL constructor runs depends on the
' connection string captured at construction. If no usable string was given, it uses the DAL's
' parameterless constructor.
Imports BrateNo.Common.Extensions

Public Class CheckoutProcessor
    ''' <summary>
    ''' The field is not ReadOnly because VB only lets a ReadOnly field be assigned in a
    ''' constructor, and it is assigned in `_InitializeDals`.
    ''' </summary>
    Private _checkoutDal As Lazy(Of DataAccess.DAL.CheckoutDal)
    Private ReadOnly _connectionString As String

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New()
        ' This overload leaves `_connectionString` as Nothing, so the first data call builds the
        ' DAL with its parameterless constructor.
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Sub _InitializeDals()
        ' The factory runs on the first `.Value` access, not here. `_connectionString` is read at
        ' that moment, and by then the constructor has already set it.
        _checkoutDal = New Lazy(Of DataAccess.DAL.CheckoutDal)(Function() _
            _LoadCheckoutDal())
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Function _LoadCheckoutDal() As DataAccess.DAL.CheckoutDal
        ' A string that is Nothing, empty or whitespace only (for example "   ") falls back to the
        ' parameterless DAL constructor instead of passing the string on.
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New DataAccess.DAL.CheckoutDal()
        Return New DataAccess.DAL.CheckoutDal(_connectionString)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function IsCheckedOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String) As Common.POCO.CheckoutResponse
        ' The DAL's CheckoutResponse is returned as is, with no interpretation here.
        Return _checkoutDal.Value.IsCheckedOut(itemId, itemType, userId, workstation, applicationId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Sub CheckIn(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
        _checkoutDal.Value.CheckIn(itemId, itemType, userId, workstation, applicationId)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Sub CheckIn(itemId As Integer, itemType As Integer)
        ' This overload passes only the item id and type, with no user, workstation or
        ' application.
        _checkoutDal.Value.CheckIn(itemId, itemType)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function GetCheckouts() As List(Of Common.POCO.CheckOutItem)
        Return _checkoutDal.Value.GetCheckouts()
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Sub CheckOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
        _checkoutDal.Value.CheckOut(itemId, itemType, userId, workstation, applicationId)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Sub DeleteCheckout(checkoutId As Integer)
        _checkoutDal.Value.DeleteCheckout(checkoutId)
    End Sub
End Class
