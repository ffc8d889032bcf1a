' Shows the active checkouts in a list view and lets an administrator force check-in of the
' selected rows. Document checkouts come from a LINQ query over the server data context, and other
' record types come from CheckoutService. Both sets are merged into one list of CheckOutItem, and
' each item is stored in its row's Tag. Check-in picks a delete path by RecordTypeId, logs an
' event for each row, then reloads the list.
Imports BrateNo.Services

Namespace BrateNo
Public Class CheckOutAdminForm
    Private Sub LoadCheckOuts()
        ' Selection is cleared before the items so the button state and selection start empty on
        ' every reload.
        ActiveCheckoutListView.SelectedIndices.Clear()
        ActiveCheckoutListView.Items.Clear()
        Dim svc As New CheckoutService(SqlConnectionString)
        Dim newList As List(Of BrateNo.Common.POCO.CheckOutItem)
        Dim dc = New ServerDataDC
        ' Only document checkouts that are not checked in and have not yet expired are read here;
        ' RecordTypeId 2 marks these rows as documents for the check-in handler.
        Dim p = From dco In dc.DocumentCheckouts _
                Join d In dc.Documents On dco.DocID Equals d.DocID _
                Join u In dc.Users On dco.UserID Equals u.UserID _
                Where dco.CheckedIn = 0 And dco.Expires > Now _
                Order By d.DocNumber, dco.Expires _
                Select New BrateNo.Common.POCO.CheckOutItem With {.CheckoutID = dco.CheckoutID, .RecordNumber = d.DocNumber,
                                                                  .Workstation = dco.Workstation,
                                                                  .ItemID = d.DocID, .RecordTypeId = 2, .FullName = u.FullName,
                                                                  .Expires = CStr(CType(dco.Expires, DateTime))}
        newList = p.Distinct.ToList
        ' Service rows are appended after the document rows, so documents appear first, sorted by
        ' number and then expiry.
        newList.AddRange(svc.GetCheckouts)
        For Each co As BrateNo.Common.POCO.CheckOutItem In newList
            Dim item As New ListViewItem
            item.Tag = co
            item.Text = co.RecordNumber
            item.SubItems.Add(co.RecordType)
            item.SubItems.Add(co.FullName)
            item.SubItems.Add(co.Workstation)
            ' An Expires value that is not a date shows as a blank column instead of raising a
            ' conversion error.
            item.SubItems.Add(If(Not IsDate(co.Expires), "", CType(co.Expires, Date).ToString("G")))
            ActiveCheckoutListView.Items.Add(item)
        Next
        ' Nothing is selected after a reload, so check-in stays off until a row is picked.
        CheckInButton.Enabled = False
    End Sub

    Private Sub CheckOutAdminForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadCheckOuts()
    End Sub

    Private Sub CheckInButton_Click(sender As Object, e As EventArgs) Handles CheckInButton.Click
        Dim dc = New ServerDataDC
        Dim cnt As Integer = 0
        For Each item As ListViewItem In ActiveCheckoutListView.SelectedItems
            Dim bmf = CType(item.Tag, BrateNo.Common.POCO.CheckOutItem)
            ' Type 2 rows are deleted through the data context; every other type goes through the
            ' service.
            If bmf.RecordTypeId = 2 Then
                Dim dco = (From c In dc.DocumentCheckouts Where c.CheckoutID = bmf.CheckoutID).FirstOrDefault
                ' If the checkout row is already gone, nothing is deleted, but the event is still
                ' logged and counted.
                If Not dco Is Nothing Then dc.DocumentCheckouts.DeleteOnSubmit(dco)
                Dim el As EventLog = New EventLog With {.Title = "Admin Check-In",
                                                        .UserID = CurrentUser.UserID,
                                                        .EventDateTime = Now,
                                                        .Details = "Document was checked-in by admin.",
                                                        .ItemType = BrateNo.Common.Enums.EventItemTypes.Document,
                                                        .ItemID = bmf.ItemID,
                                                        .Workstation = GetMachineName,
                                                        .EntryDateTime = Now
                }
                dc.EventLogs.InsertOnSubmit(el)
            Else
                Dim svc As New CheckoutService(SqlConnectionString)
                ' This delete runs at once, while document deletions and all log entries wait for
                ' SubmitChanges below.
                svc.DeleteCheckout(bmf.CheckoutID)
                Dim el As EventLog = New EventLog With {.Title = "Admin Check-In",
                                                        .UserID = CurrentUser.UserID,
                                                        .EventDateTime = Now,
                                                        .Details = bmf.RecordType & " was checked-in by admin.",
                                                        .ItemType = bmf.RecordTypeId,
                                                        .ItemID = bmf.ItemID,
                                                        .Workstation = GetMachineName,
                                                        .EntryDateTime = Now
                }
                dc.EventLogs.InsertOnSubmit(el)
            End If
            cnt += 1
        Next
        System.Windows.Forms.Application.DoEvents()
        ' One submit saves all queued document deletions and event logs together.
        dc.SubmitChanges()
        LoadCheckOuts()
        ResultsLabel.Visible = True
        ' With cnt = 1 this reads "1 record was checked-in."; with cnt = 3 it reads "3 records
        ' were checked-in."
        ResultsLabel.Text = String.Format("{0} record{1} checked-in.", cnt.ToString,
                                          If(cnt <> 1, "s were", " was"))
    End Sub

    Private Sub ActiveCheckoutListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ActiveCheckoutListView.SelectedIndexChanged
        ' Check-in is allowed only while at least one row is selected.
        If ActiveCheckoutListView.SelectedIndices.Count = 0 Then
            CheckInButton.Enabled = False
        Else
            CheckInButton.Enabled = True
        End If
    End Sub
End Class
End Namespace
