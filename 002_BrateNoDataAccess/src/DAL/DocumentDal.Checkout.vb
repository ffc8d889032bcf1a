Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DocumentDal

        ''' <summary>
        ''' Whether the document is held: an unexpired DocumentCheckout row not yet checked in. With
        ''' IgnoreSelfCheckout, the caller's own checkout (same user, application and machine) does
        ''' not count.
        ''' </summary>
        Public Function IsDocumentCheckedOut(checkoutCriteria As DocumentCheckoutCriteria) As CheckoutResponse
            ' A fresh response stays in its not-checked-out state and is returned as is when no
            ' open checkout row matches.
            Dim response As New CheckoutResponse()

            Using context As New BrateNoDataContext(_connectionString)
                ' The clock is read once, so every row is compared against the same instant;
                ' because the test is strict, a row whose ExpiresOn equals that instant already
                ' counts as expired.
                Dim currentTime As Date = Now
                Dim documentId As Integer = checkoutCriteria.DocumentId
                ' A null CheckedIn counts as still checked out, the same as False.
                Dim query = From dc In context.DocumentCheckoutEntities
                            Where dc.DocumentID = documentId AndAlso
                                  (dc.CheckedIn Is Nothing OrElse dc.CheckedIn = False) AndAlso
                                  dc.ExpiresOn > currentTime
                            Select dc

                ' The criteria values are copied to locals so the lambda captures plain values
                ' rather than the criteria object.
                If checkoutCriteria.IgnoreSelfCheckout Then
                    Dim userId As Integer = checkoutCriteria.UserId
                    Dim applicationId As String = checkoutCriteria.ApplicationId
                    Dim machineName As String = checkoutCriteria.MachineName
                    ' A row is dropped only when user, application and workstation all match. For
                    ' example, the same user on another machine still counts as a holder.
                    query = query.Where(Function(dc) Not (dc.UserID = userId AndAlso dc.ApplicationId = applicationId AndAlso dc.Workstation = machineName))
                End If

                ' When several open checkouts remain, the one expiring last is reported.
                Dim holder = query.OrderByDescending(Function(dc) dc.ExpiresOn).FirstOrDefault()
                If holder IsNot Nothing Then
                    response.IsCheckedOut = True
                    response.Workstation = holder.Workstation
                    ' UserFullName stays Nothing when no user row has the holder's id.
                    response.UserFullName = (From u In context.UserEntities
                                             Where u.UserId = holder.UserID
                                             Select u.FullName).FirstOrDefault()
                End If
            End Using

            Return response
        End Function

        ''' <summary>
        ''' Checks in the user's open checkouts of the document; True when there was one.
        ''' </summary>
        Public Function CheckInDocument(documentId As Integer, userId As Integer) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                ' Expiry is not checked here, so expired rows that were never checked in are
                ' marked as well.
                Dim checkouts = (From dc In context.DocumentCheckoutEntities
                                 Where dc.DocumentID = documentId AndAlso dc.UserID = userId AndAlso
                                       (dc.CheckedIn Is Nothing OrElse dc.CheckedIn = False)
                                 Select dc).ToList()
                For Each checkout In checkouts
                    checkout.CheckedIn = True
                Next
                ' SaveChanges runs even when nothing matched. The result reports whether any row
                ' was found.
                context.SaveChanges()
                Return checkouts.Any()
            End Using
        End Function

    End Class
End Namespace
