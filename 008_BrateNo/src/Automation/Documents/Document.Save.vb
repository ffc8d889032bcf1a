Imports BrateNo.Common.POCO

Namespace BrateNo.Automation.Documents
    Partial Public Class Document

        ''' <summary>
        ''' Adds the document on the caller's data context: its number from the department's
        ''' format (with the instrument's auto book and page), its auto file number, the primary
        ''' instrument, the parties, the assessor numbers and the images. DocID and DocNumber are set from the saved row.
        ''' </summary>
        Public Sub Save(db As ServerDataDC)
            ' Builds a new Documents row with its child rows from the document's fields on the
            ' caller's context. It submits once to get the generated key, then again only for
            ' images. The caller owns the context and any transaction on it, so Receipt.Save can
            ' roll back a document that fails along with its receipt. The auto book is fetched
            ' first because getNextDocNumber builds the number from it and the primary instrument
            ' row stores its book, page and VolCert.
            Dim autoBook As AutoBookInfo = GetAutoBook(db, _InstrumentID, _Pages)
            ' Only empty values are generated, so a number or file number set before Save is kept
            ' as given.
            If String.IsNullOrEmpty(_DocNumber) Then _DocNumber = getNextDocNumber(db, _DepartmentID, autoBook)
            If String.IsNullOrEmpty(_FileNumber) Then _FileNumber = getAutoFileNumber(db, _InstrumentID)

            Dim row As New BrateNo.Document With {
                .DocNumber = _DocNumber, .DepartmentID = _DepartmentID, .DocumentDate = _DocumentDate, .RecordDateTime = RecordDateTime,
                .CustomerID = _CustomerID, .ReceiptID = _ReceiptID, .ReceivedFrom = _ReceivedFrom, .ReturnTo = _ReturnTo.Name, .ReturnAdd1 = _ReturnTo.Address1, .ReturnAdd2 = _ReturnTo.Address2,
                .ReturnCity = _ReturnTo.City, .ReturnState = _ReturnTo.State, .ReturnZip = _ReturnTo.Zip, .Pages = _Pages,
                .Consideration = _Consideration, .MortgageAmount = _MortgageAmount, .FileNumber = _FileNumber, .PrintReturnLabel = _PrintReturnLabel,
                .eRecorded = _eRecorded, .CreateDateTime = Now, .CreatorID = CurrentUser.UserID, .LastModDateTime = Now, .LastModID = CurrentUser.UserID}
            row.DocInstruments.Add(New DocInstrument With {.InstrumentID = _InstrumentID, .IsPrimary = True, .Book = autoBook.Book, .Page = autoBook.Page, .VolCert = autoBook.VolCert})
            For Each p In _Grantors
                row.Parties.Add(New BrateNo.Party With {.PartyName = p.Name, .PartyType = BrateNo.Common.Enums.PartyTypes.Grantor, .SortOrder = p.Sort})
            Next
            For Each p In _Grantees
                row.Parties.Add(New BrateNo.Party With {.PartyName = p.Name, .PartyType = BrateNo.Common.Enums.PartyTypes.Grantee, .SortOrder = p.Sort})
            Next
            For Each a In _AssessorNumbers
                ' Sort comes from the running count, so the assessor numbers are stored as 1, 2, 3
                ' in list order.
                row.AssessorNumbers.Add(New BrateNo.AssessorNumber With {.AssessorNumber = a.AssessorNumber, .FromReceipt = a.FromReceipt, .Sort = row.AssessorNumbers.Count + 1})
            Next
            db.Documents.InsertOnSubmit(row)
            ' This submit assigns the database key to row.DocID, which is copied to _DocID before
            ' SaveImages runs.
            db.SubmitChanges()
            _DocID = row.DocID

            ' A document without images skips the second submit.
            If _documentImages.Any Then
                SaveImages(db)
                db.SubmitChanges()
            End If
        End Sub

    End Class
End Namespace
