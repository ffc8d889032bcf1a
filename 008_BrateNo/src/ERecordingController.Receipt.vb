Imports ERecordingModule

Namespace BrateNo
Partial Public Class ERecordingController

    ''' <summary>
    ''' The Create eRecording Receipt step: one receipt of the eRecording department and cash drawer
    ''' (the erecording_department and erecording_cash_drawer options) for the package's documents,
    ''' each charged its instrument's fees, with the package's vendor as customer and return-to and
    ''' the total paid by the vendor's payment type. A receipt that is not saved fails the step.
    ''' </summary>
    Private Sub CreateReceiptHandler(ByVal package As IRequestPackage)
        ' Val reads only the leading number of each option text, so an option whose text does not
        ' start with a number gives department or cash drawer 0.
        Dim receipt As New Automation.Receipts.Receipt With {
            .CreationSource = "eRecording", .ReceiptDateTime = Now, .Memo = "eRecording package " & package.PackageNumber,
            .DepartmentID = CInt(Val(AppOptions.GetOption("erecording_department"))),
            .CashDrawerID = CInt(Val(AppOptions.GetOption("erecording_cash_drawer")))}
        ' The payment type stays Nothing when the package has no vendor, and the payment below is
        ' then added without one.
        Dim paymentType As String = Nothing

        Using dc As New ServerDataDC
            ' The vendor is reached through the package row; when none is found, customer and
            ' return-to are left as the new receipt made them.
            Dim vendor = (From p In dc.ePackages Join v In dc.eVendors On p.eVendorID Equals v.eVendorID
                          Where p.ePackageID = package.ePackageId Select v).FirstOrDefault()
            If vendor IsNot Nothing Then
                paymentType = vendor.PaymentType
                Dim customer = (From c In dc.Customers Where c.CustomerID = vendor.CustomerID).FirstOrDefault()
                ' Customer and return-to get the same values: the vendor's customer ID (0 when it
                ' has none) and vendor name, replaced by the customer record's name, address and
                ' email when that record exists.
                For Each party In {receipt.Customer, receipt.ReturnTo}
                    party.ID = If(vendor.CustomerID, 0)
                    party.Name = vendor.VendorName
                    If customer IsNot Nothing Then
                        party.Name = customer.Name
                        party.Address1 = customer.Address1
                        party.Address2 = customer.Address2
                        party.City = customer.City
                        party.State = customer.State
                        party.Zip = customer.Zip
                        party.Email = customer.EMail
                    End If
                Next
            End If

            ' Only primary instruments are joined, and rows come in the package's document order,
            ' so receipt items follow that order.
            Dim documents = (From pd In dc.ePackageDocuments Join d In dc.Documents On pd.DocID Equals d.DocID
                             Join di In dc.DocInstruments On di.DocID Equals d.DocID
                             Where pd.ePackageID = package.ePackageId And di.IsPrimary
                             Order By pd.DocumentSequence
                             Select d.DocID, d.DepartmentID, d.Pages, di.InstrumentID).ToList()
            For Each document In documents
                ' A document without its own department is charged under the receipt's department,
                ' and one with no page count as 0 pages.
                receipt.NewItem(If(document.DepartmentID, receipt.DepartmentID), document.InstrumentID, If(document.Pages, 0), document.DocID, -1)
            Next
        End Using

        ' One payment covers the whole receipt, for example items of 24 and 12 give a payment of
        ' 36.
        receipt.Payments.Add(New Automation.Receipts.Payment With {.Amount = receipt.Items.Sum(Function(i) i.Amount), .PaymentType = paymentType})
        If receipt.Save(Automation.Receipts.ReceiptSources.eRecording) <> Automation.Receipts.ReceiptStatus.ReceiptCreatedStatusEnum.Created Then
            Throw New InvalidOperationException("The receipt for package " & package.PackageNumber & " could not be created.")
        End If
    End Sub

End Class
End Namespace
