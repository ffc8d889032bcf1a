Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    ''' <summary>
    ''' Check-out locks on records other than documents (the Checkouts table): an item is held by
    ''' one user, workstation and application until it is checked in or the lock expires.
    ''' </summary>
    Public Class CheckoutDal
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Tells whether someone else holds the item: an open, unexpired checkout by another user,
        ''' workstation or application. The caller's own checkout does not count.
        ''' </summary>
        Public Function IsCheckedOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String) As CheckoutResponse
            Dim response As New CheckoutResponse()

            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim currentTime As Date = Now
                Dim holder = (From checkout In dpdc.CheckoutEntities
                              Where checkout.ItemID = itemId AndAlso checkout.ItemType = itemType AndAlso
                                    checkout.CheckedOut AndAlso checkout.Expiration > currentTime AndAlso
                                    Not (checkout.UserId = userId AndAlso checkout.Workstation = workstation AndAlso checkout.ApplicationId = applicationId)
                              Order By checkout.Expiration Descending
                              Select checkout).FirstOrDefault()

                If holder IsNot Nothing Then
                    response.IsCheckedOut = True
                    response.Workstation = holder.Workstation
                    response.UserFullName = (From user In dpdc.UserEntities
                                             Where user.UserId = holder.UserId
                                             Select user.FullName).FirstOrDefault()
                End If
            End Using

            Return response
        End Function

        ''' <summary>
        ''' Locks the item for this user, workstation and application for the hours the
        ''' wf_checkouttime option names (two when it is not a number).
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInsert)>
        Public Sub CheckOut(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim checkoutTime As String = (From opt In dpdc.OptionEntities
                                              Where opt.OptionKey = "wf_checkouttime"
                                              Select opt.OptionValue).FirstOrDefault()

                dpdc.CheckoutEntities.Add(New CheckoutEntity With {
                    .ItemID = itemId,
                    .ItemType = itemType,
                    .UserId = userId,
                    .Workstation = workstation,
                    .ApplicationId = applicationId,
                    .CheckedOut = True,
                    .Expiration = Now.AddHours(If(IsNumeric(checkoutTime), CDbl(checkoutTime), 2))
                })
                dpdc.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Releases this user's, workstation's and application's checkouts of the item.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub CheckIn(itemId As Integer, itemType As Integer, userId As Integer, workstation As String, applicationId As String)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                For Each heldItem In (From item In dpdc.CheckoutEntities
                                      Where item.ItemID = itemId AndAlso item.ItemType = itemType AndAlso item.CheckedOut AndAlso
                                            item.UserId = userId AndAlso item.Workstation = workstation AndAlso item.ApplicationId = applicationId).ToList()
                    heldItem.CheckedOut = False
                Next
                dpdc.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Releases every checkout of the item, whoever holds it.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub CheckIn(itemId As Integer, itemType As Integer)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                For Each heldItem In (From item In dpdc.CheckoutEntities
                                      Where item.ItemID = itemId AndAlso item.ItemType = itemType AndAlso item.CheckedOut).ToList()
                    heldItem.CheckedOut = False
                Next
                dpdc.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' The open, unexpired checkouts with the name of the user holding each.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseQuery)>
        Public Function GetCheckouts() As List(Of CheckOutItem)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim currentTime As Date = Now
                Dim rows = (From checkout In dpdc.CheckoutEntities
                            Join user In dpdc.UserEntities On checkout.UserId Equals user.UserId
                            Where checkout.CheckedOut AndAlso checkout.Expiration > currentTime
                            Order By checkout.ItemType, checkout.ItemID
                            Select checkoutEntity = checkout, user.FullName).ToList()

                Return rows.Select(Function(row) New CheckOutItem With {
                    .CheckoutID = row.checkoutEntity.CheckoutID,
                    .ItemID = row.checkoutEntity.ItemID,
                    .RecordTypeId = row.checkoutEntity.ItemType,
                    .RecordNumber = row.checkoutEntity.ItemID.ToString(),
                    .FullName = row.FullName,
                    .Workstation = row.checkoutEntity.Workstation,
                    .Expires = row.checkoutEntity.Expiration.ToString()
                }).ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseDelete)>
        Public Sub DeleteCheckout(checkoutId As Integer)
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim checkoutEntity = dpdc.CheckoutEntities.Find(checkoutId)
                If checkoutEntity IsNot Nothing Then
                    dpdc.CheckoutEntities.Remove(checkoutEntity)
                    dpdc.SaveChanges()
                End If
            End Using
        End Sub

    End Class
End Namespace
