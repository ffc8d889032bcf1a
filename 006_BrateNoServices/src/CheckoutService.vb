Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Processors

''' <summary>
''' Thin wrapper over CheckoutProcessor. Every public member forwards its arguments unchanged to the
''' one processor held by this instance.
''' </summary>
Public Class CheckoutService
    ''' <summary>
    ''' Lazy, so constructing the service does no processor work until the first call that reads
    ''' Value.
    ''' </summary>
    Private _checkoutProcessor As Lazy(Of CheckoutProcessor)
    ''' <summary>
    ''' Stays empty when the parameterless constructor is used, which makes the loader choose the
    ''' processor's own parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates a new CheckoutService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Creates a new CheckoutService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    ''' <param name="connectionString">The connection string to the databased used for the service.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        ' The lambda reads _connectionString on first use of Value, not here. The default Lazy
        ' mode builds the processor once even under concurrent calls, and if the loader throws,
        ' that exception is rethrown on every later call.
        _checkoutProcessor = New Lazy(Of CheckoutProcessor)(Function() _LoadCheckoutProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadCheckoutProcessor() As CheckoutProcessor
        ' Nothing, empty and whitespace-only strings all count as no connection string, so a value
        ' like "  " is never passed to the processor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New CheckoutProcessor()
        End If

        Return New CheckoutProcessor(_connectionString)
    End Function

#Region " Checkout "

    ''' <summary>
    ''' Checks the status of a item.
    ''' </summary>
    ''' <param name="itemId">The selected item's id.</param>
    ''' <param name="itemType">The selected item's type. </param>
    ''' <param name="userId">The currently logged in users id.</param>
    ''' <param name="workstation">The current workstation. </param>
    ''' <param name="applicationId">The application's Id.</param>
    ''' <returns>CheckoutResponse</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function IsCheckedOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String) As CheckoutResponse
        Return _checkoutProcessor.Value.IsCheckedOut(itemId, itemType, userId, workstation, applicationId)
    End Function

    ''' <summary>
    ''' Checks in the item as long as the logged in user checked it out against
    ''' </summary>
    ''' <param name="itemId">The selected item's id.</param>
    ''' <param name="itemType">The selected item's type. </param>
    ''' <param name="userId">The currently logged in users id.</param>
    ''' <param name="workstation">The current workstation. </param>
    ''' <param name="applicationId">The application's Id.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub CheckIn(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
        _checkoutProcessor.Value.CheckIn(itemId, itemType, userId, workstation, applicationId)
    End Sub

    ''' <summary>
    ''' Checks in the item without checkout details.
    ''' </summary>
    ''' <param name="itemId">The selected item's id.</param>
    ''' <param name="itemType">The selected item's type. </param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub CheckInByItemIdAndType(itemId As Integer, itemType As Integer)
        ' Uses the two-argument processor overload, which is given no user, workstation or
        ' application, unlike CheckIn.
        _checkoutProcessor.Value.CheckIn(itemId, itemType)
    End Sub

    ''' <summary>
    ''' Gets the checkouts.
    ''' </summary>
    ''' <returns>List(Of CheckOutItem)</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetCheckouts() As List(Of CheckOutItem)
        Return _checkoutProcessor.Value.GetCheckouts()
    End Function

    ''' <summary>
    ''' Saves the checkout.
    ''' </summary>
    ''' <param name="itemId">The selected item's id.</param>
    ''' <param name="itemType">The selected item's type. </param>
    ''' <param name="userId">The currently logged in users id.</param>
    ''' <param name="workstation">The current workstation. </param>
    ''' <param name="applicationId">The application's Id.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub CheckOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
        _checkoutProcessor.Value.CheckOut(itemId, itemType, userId, workstation, applicationId)
    End Sub

    ''' <summary>
    ''' Deletes the checkout by the checkoutId
    ''' </summary>
    ''' <param name="checkoutId">The selected checkout's id.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub DeleteCheckout(checkoutId As Integer)
        _checkoutProcessor.Value.DeleteCheckout(checkoutId)
    End Sub

#End Region
End Class
