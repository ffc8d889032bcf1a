Imports CSA.Titles.Domain
Imports BrateNo.Automation.Receipts
Imports TitleOptions = CSA.Titles.Options.Keys

' The title's receipts and documents: the titles options name the instrument types, departments
' and cash drawer; the fees come from the instruments' fee structures (Automation.Receipts), paid
' in the receipt payment window.
Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm

    ''' <summary>
    ''' A new title: one receipt for the title's document and the documents of its new liens, paid
    ''' and saved; the title keeps the receipt, its document and its fee. False when not receipted.
    ''' </summary>
    Private Function _CreateReceipt() As Boolean
        Dim liens = _LiensNeedingDocuments()
        If Not _DocTypesSet(True, liens.Any) Then Return False

        Dim receipt = _NewReceipt(_TitleDepartment, _title.OwnerName)
        Dim titleItem = _AddTitleItem(receipt)
        Dim lienItems = liens.Select(Function(l) _AddLienItem(receipt, l)).ToList()
        If Not _PayAndSave(receipt) Then Return False

        _title.ReceiptID = receipt.ReceiptID
        _title.DocID = titleItem.Document.DocID
        _title.Fee = titleItem.Amount
        _title.Paid = True
        _title.PaidDateTime = Now
        _title.PaidBy = CurrentUser.UserID
        For i = 0 To liens.Count - 1
            liens(i).DocID = lienItems(i).Document.DocID
        Next
        Return True
    End Function

    ''' <summary>A transfer recorded directly: the title's document and its new liens' documents, with no receipt.</summary>
    Private Sub _CreateDocumentsWithoutReceipt()
        Dim liens = _LiensNeedingDocuments()
        If Not _DocTypesSet(True, liens.Any) Then Exit Sub

        Dim receipt = _NewReceipt(_TitleDepartment, _title.OwnerName)
        Dim titleItem = _AddTitleItem(receipt)
        Dim lienItems = liens.Select(Function(l) _AddLienItem(receipt, l)).ToList()
        Using db As New ServerDataDC
            For Each item In receipt.Items
                item.Document.ReceivedFrom = receipt.Customer.Name
                item.Document.ReturnTo = New Automation.Documents.Document.NameAndAddress With {.Name = receipt.ReturnTo.Name, .City = receipt.ReturnTo.City, .State = receipt.ReturnTo.State, .Zip = receipt.ReturnTo.Zip}
                item.Document.Save(db)
            Next
        End Using

        _title.DocID = titleItem.Document.DocID
        For i = 0 To liens.Count - 1
            liens(i).DocID = lienItems(i).Document.DocID
        Next
    End Sub

    ''' <summary>
    ''' Liens released since the title was opened, when the titles options ask for terminations: each
    ''' gets a termination document, receipted to its lien holder and related to the lien's document.
    ''' False when one is not receipted.
    ''' </summary>
    Private Function _CreateTerminationReceipts() As Boolean
        If AppOptions.GetOption(TitleOptions.CreateTerminationOnRelease) <> "yes" Then Return True
        Dim released = _title.TitleLiens.Where(Function(l) l.Released.GetValueOrDefault() AndAlso Not l.OriginalReleased AndAlso Not l.HasTermDoc() AndAlso l.DocID.GetValueOrDefault() <> 0).ToList()
        If Not released.Any Then Return True
        Dim termType = _OptionId(TitleOptions.TerminationDocType)
        If termType = 0 Then
            MessageBox.Show("There is no termination document type set up in the titles options.", "Create Termination", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        For Each lien In released
            Dim receipt = _NewReceipt(_LienDepartment, lien.LienHolder)
            Dim item = receipt.NewItem(_LienDepartment, termType, 1, -1, -1)
            item.Document.AddGrantor(lien.LienHolder & "")
            _AddOwners(item.Document, False)
            If Not _PayAndSave(receipt) Then Return False

            lien.TermDocID = item.Document.DocID
            Using dc As New ServerDataDC
                Dim lienDocNumber = lien.LienDocNum
                dc.RelatedDocs.InsertOnSubmit(New RelatedDoc With {.DocID = item.Document.DocID, .RelatedDocID = lien.DocID, .RelatedDocNumber = lienDocNumber, .RelationID = 0,
                    .RelatedBook = "", .RelatedPage = "", .PartialRelease = False, .FullRelease = True, .Released = False, .SortOrder = 1})
                dc.RelatedDocs.InsertOnSubmit(New RelatedDoc With {.DocID = lien.DocID, .RelatedDocID = item.Document.DocID, .RelatedDocNumber = item.Document.DocNumber, .RelationID = 0,
                    .RelatedBook = "", .RelatedPage = "", .PartialRelease = False, .FullRelease = False, .Released = True,
                    .SortOrder = (From rd In dc.RelatedDocs Where rd.DocID = lien.DocID Select rd.SortOrder).Max().GetValueOrDefault() + 1})
                dc.SubmitChanges()
            End Using
        Next
        Return True
    End Function

    ''' <summary>
    ''' New liens on a stored title (and copied liens whose document is to be made again): one
    ''' receipt for their documents, paid and saved, then their labels and receipt printed as asked.
    ''' False when not receipted.
    ''' </summary>
    Private Function _CreateLienOnlyReceipt() As Boolean
        Dim liens = _LiensNeedingDocuments()
        If Not liens.Any Then Return True
        If Not _DocTypesSet(False, True) Then Return False

        Dim receipt = _NewReceipt(_LienDepartment, _title.OwnerName)
        Dim lienItems = liens.Select(Function(l) _AddLienItem(receipt, l)).ToList()
        If Not _PayAndSave(receipt) Then Return False

        Dim lienDocIds As New List(Of Integer)
        For i = 0 To liens.Count - 1
            liens(i).DocID = lienItems(i).Document.DocID
            liens(i).RecreateDocument = False
            lienDocIds.Add(lienItems(i).Document.DocID)
        Next
        _PrintLimitedLabels(receipt.ReceiptID, lienDocIds)
        Return True
    End Function

    ''' <summary>Liens whose document is to be made: new unreleased liens with none, copied liens ticked Create New.</summary>
    Private Function _LiensNeedingDocuments() As List(Of TitleLien)
        Return _title.TitleLiens.Where(Function(l) If(l.CopiedLien, l.RecreateDocument, l.DocID.GetValueOrDefault() = 0 AndAlso Not l.Released.GetValueOrDefault())).ToList()
    End Function

    Private Function _DocTypesSet(ByVal title As Boolean, ByVal liens As Boolean) As Boolean
        Dim missing As String = Nothing
        If title AndAlso _OptionId(TitleOptions.RecordedTitleDocType) = 0 Then
            missing = "title"
        ElseIf liens AndAlso _OptionId(TitleOptions.RecordedLienDocType) = 0 Then
            missing = "lien"
        End If
        If missing Is Nothing Then Return True
        MessageBox.Show("There is no " & missing & " document type set up in the titles options.", "Create Receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Private Shared Function _OptionId(ByVal key As String) As Integer
        Return CInt(Val(AppOptions.GetOption(key) & ""))
    End Function

    ''' <summary>The titles department of the options; the user's department when none is set.</summary>
    Private ReadOnly Property _TitleDepartment As Integer
        Get
            Dim dept = _OptionId(TitleOptions.RecordedTitleDepartment)
            Return If(dept > 0, dept, CurrentUser.CurrentDeptID)
        End Get
    End Property

    ''' <summary>The liens department of the options; the titles department when none is set.</summary>
    Private ReadOnly Property _LienDepartment As Integer
        Get
            Dim dept = _OptionId(TitleOptions.RecordedLienDepartment)
            Return If(dept > 0, dept, _TitleDepartment)
        End Get
    End Property

    ''' <summary>
    ''' A receipt in the titles cash drawer (the user's when none is set) for the customer named: the
    ''' owner, with the owner's address and the title's return-to; else a customer of that name.
    ''' </summary>
    Private Function _NewReceipt(ByVal departmentId As Integer, ByVal customerName As String) As Automation.Receipts.Receipt
        Dim drawer = _OptionId(TitleOptions.RecordedCashDrawer)
        Dim receipt As New Automation.Receipts.Receipt With {.CreationSource = "Titles", .DepartmentID = departmentId, .ReceiptDateTime = Now, .CashDrawerID = If(drawer > 0, drawer, CurrentUser.CashDrawerID)}
        If customerName = _title.OwnerName Then
            With receipt.Customer
                .Name = _title.OwnerName : .Address1 = _title.OwnerAddress1 : .Address2 = _title.OwnerAddress2
                .City = _title.OwnerCity : .State = _title.OwnerState : .Zip = _title.OwnerZip
            End With
            Dim hasReturn = Not String.IsNullOrWhiteSpace(_title.ReturnToName)
            With receipt.ReturnTo
                .Name = If(hasReturn, _title.ReturnToName, _title.OwnerName)
                .Address1 = If(hasReturn, _title.ReturnToAddress1, _title.OwnerAddress1)
                .Address2 = If(hasReturn, _title.ReturnToAddress2, _title.OwnerAddress2)
                .City = If(hasReturn, _title.ReturnToCity, _title.OwnerCity)
                .State = If(hasReturn, _title.ReturnToState, _title.OwnerState)
                .Zip = If(hasReturn, _title.ReturnToZip, _title.OwnerZip)
            End With
        Else
            Using db As New ServerDataDC
                Dim known = (From c In db.Customers Where c.Name = customerName).FirstOrDefault()
                For Each person In {receipt.Customer, receipt.ReturnTo}
                    person.Name = customerName
                    If known IsNot Nothing Then
                        person.ID = known.CustomerID : person.Address1 = known.Address1 : person.Address2 = known.Address2
                        person.City = known.City : person.State = known.State : person.Zip = known.Zip
                    End If
                Next
            End Using
        End If
        Return receipt
    End Function

    ''' <summary>
    ''' The title's document: its pages, the VIN inspection fee input the title names, no charge when
    ''' the title is free; grantor the seller or the office's grantor name, grantees the owners.
    ''' </summary>
    Private Function _AddTitleItem(ByVal receipt As Automation.Receipts.Receipt) As Automation.Receipts.ReceiptItem
        Dim item = receipt.NewItem(_TitleDepartment, _OptionId(TitleOptions.RecordedTitleDocType), CInt(Val(PagesText.Text)), -1, -1)
        If Not String.IsNullOrEmpty(_title.InspectionType) Then
            For Each feeInput In item.FeeStructure.Inputs.Where(Function(i) i.Code = _title.InspectionType)
                feeInput.Value = 1
            Next
            item.Calculate()
        End If
        If _title.NoCharge.GetValueOrDefault() Then
            For Each fee In item.FeeStructure.Items
                fee.Total = 0D
            Next
        End If

        Dim grantor = If(AppOptions.GetOption(TitleOptions.RecordSellerAsGrantor) = "yes" AndAlso Not String.IsNullOrWhiteSpace(_title.SellerName), _title.SellerName, AppOptions.GetOption(TitleOptions.RecordedGrantorName))
        If Not String.IsNullOrWhiteSpace(grantor) Then item.Document.AddGrantor(grantor)
        _AddOwners(item.Document, False)
        If AppOptions.GetOption(TitleOptions.RecordSalesTaxAsFileNumber) = "yes" Then item.Document.FileNumber = _title.SalesTaxNumber
        Return item
    End Function

    ''' <summary>A lien's document: its pages and amount; the owners grant to the lien holder, or the other way round when the options record the lien holder as debtor.</summary>
    Private Function _AddLienItem(ByVal receipt As Automation.Receipts.Receipt, ByVal lien As TitleLien) As Automation.Receipts.ReceiptItem
        Dim item = receipt.NewItem(_LienDepartment, _OptionId(TitleOptions.RecordedLienDocType), lien.Pages.GetValueOrDefault(), -1, -1)
        item.Document.MortgageAmount = lien.Amount
        Dim holderIsDebtor = AppOptions.GetOption(TitleOptions.RecordLienHolderAsDebtor) = "yes"
        If holderIsDebtor Then item.Document.AddGrantor(lien.LienHolder & "")
        _AddOwners(item.Document, Not holderIsDebtor)
        If Not holderIsDebtor Then item.Document.AddGrantee(lien.LienHolder & "")
        Return item
    End Function

    Private Sub _AddOwners(ByVal document As Automation.Documents.Document, ByVal asGrantors As Boolean)
        For Each ownerName In {_title.OwnerName, _title.OwnerName2}.Where(Function(o) Not String.IsNullOrWhiteSpace(o))
            If asGrantors Then document.AddGrantor(ownerName) Else document.AddGrantee(ownerName)
        Next
    End Sub

    ''' <summary>The receipt is paid in the receipt payment window, then saved; the start page's receipts are read again.</summary>
    Private Function _PayAndSave(ByVal receipt As Automation.Receipts.Receipt) As Boolean
        Using payment As New frmReceiptPayment With {.ReceiptSource = ReceiptSources.Titles}
            payment.MyReceipt = receipt
            ' Shown with no owner every time: the payment window takes its charges from a receipt window
            ' that owns it, and ShowDialog() alone makes Mono give it whichever window is active as owner.
            If payment.ShowDialog(New NativeWindow()) <> DialogResult.OK Then Return False
        End Using
        If receipt.Save(ReceiptSources.Titles) <> ReceiptStatus.ReceiptCreatedStatusEnum.Created Then
            MessageBox.Show("The receipt could not be saved.", "Create Receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Dim main = TryCast(MainForm, frmMain)
        If main IsNot Nothing AndAlso main.fStart IsNot Nothing Then main.fStart.InvalidateReceipts()
        Return True
    End Function

End Class
End Namespace
