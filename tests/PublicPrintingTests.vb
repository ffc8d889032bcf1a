Imports System.Windows.Forms
Imports BrateNo.Common.POCO
Imports Xunit

''' <summary>
''' Public printing: a document's pages weighed for the workstation's print queue in the public
''' printing window (the fee from the public printing instrument's fee structure, private and extra
''' pages left out), the cart that opens on the queue, and the queue submitted from the cart.
''' Needs a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class PublicPrintingTests

    ''' <summary>
    ''' A fresh database whose public printing department (the first) and instrument (Copies)
    ''' charge 25 cents a page, and a recorded deed with a public, a private and an extra page.
    ''' </summary>
    Private Shared Function _DeedToPrint() As PrintingDocument
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.MainForm = Nothing
        TestDatabase.Execute(
            "INSERT INTO Instruments (InstrumentID, Name, Active) VALUES (7, 'Copies', 1)",
            "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Copies', 1)",
            "INSERT INTO FeeItems (FeeItemID, FeeStructureID, Name, Formula, Active) VALUES (1, 3, 'Per page', '[pages]*0.25', 1)",
            "INSERT INTO DeptInstruments (DeptID, InstrumentID, FeeStructureID) VALUES (1, 7, 3)",
            "INSERT INTO Options (OptionKey, OptionValue) VALUES ('public_printing_department', '1')",
            "INSERT INTO Options (OptionKey, OptionValue) VALUES ('public_printing_instrument', '7')",
            "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, Pages) VALUES (101, '2024-000101', 1, '2024-03-07 10:15:00', 3)",
            "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (101, 'Deeds', 'p1.tif', 1, 1)",
            "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (101, 'Deeds', 'p2.tif', 2, 2)",
            "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (101, 'Deeds', 'p3.tif', 3, 3)")
        Return New PrintingDocument With {.DocumentId = 101, .DocumentNumber = "2024-000101", .Instrument = "Warranty Deed", .Selected = True,
                                          .Pages = New BrateNo.Services.ImageService(modMain.SqlConnectionString).GetPrintImageInfosForDocument(101)}
    End Function

    Private Shared Function _Control(Of T As Control)(form As Form, name As String) As T
        Return form.Controls.Find(name, True).OfType(Of T)().Single()
    End Function

    Private Shared Function _OpenQueue() As BrateNo.Common.Entities.PrintQueueEntity
        Return New BrateNo.Services.PrintQueueService(modMain.SqlConnectionString).GetOpenPrintQueueEntity(1, modMain.GetMachineName())
    End Function

    <Fact>
    Public Sub DocumentAddedToTheQueueShowsInTheCartAndIsSubmittedFromIt()
        Dim deed = _DeedToPrint()
        Using form As New BrateNo.Forms.Printing.PublicPrintingPrintDocumentForm(New List(Of PrintingDocument) From {deed})
            form.Show()
            ' Only the public page counts: 1 page at 25 cents.
            Assert.Equal(FormatCurrency(0.25), _Control(Of Label)(form, "LabelFeeAmountDisplay").Text)
            _Control(Of CheckBox)(form, "CheckBoxCertified").Checked = True
            _Control(Of Button)(form, "ButtonAddToQueue").PerformClick()
        End Using

        Dim queue = _OpenQueue()
        Dim item = queue.PrintQueueItems.Single()
        Assert.Equal({101, BrateNo.Common.Enums.PublicPrintingItemTypes.Document, 1}, {item.ItemID, item.ItemTypeId, item.NumberOfPages.Value})
        Assert.Equal(0.25D, item.Amount.Value)
        Assert.Equal("All", item.Pages)
        Assert.True(item.RequiresCertification)
        Assert.Equal("Doc# 2024-000101 Warranty Deed", item.Description)

        Dim cart = Application.OpenForms.OfType(Of BrateNo.Forms.Printing.PublicPrintingCartForm)().Single()
        Try
            Assert.Equal(FormatCurrency(0.25), _Control(Of Label)(cart, "TotalPriceLabel").Text)
            Assert.False(_Control(Of Label)(cart, "EmptyQueueLabel").Visible)

            ' The submit window is a dialog: the name is typed and Submit clicked as the user would.
            Dim answer As New Timer With {.Interval = 50}
            AddHandler answer.Tick, Sub()
                                        Dim submit = Application.OpenForms.OfType(Of BrateNo.Forms.Printing.SubmitPrintQueueForm)().FirstOrDefault()
                                        If submit Is Nothing OrElse Not submit.Visible Then Return
                                        answer.Stop()
                                        _Control(Of TextBox)(submit, "TextBoxConfirmationName").Text = "JANE DOE"
                                        _Control(Of Button)(submit, "ButtonSubmit").PerformClick()
                                    End Sub
            answer.Start()
            _Control(Of Button)(cart, "SubmitQueueButton").PerformClick()
            answer.Stop()
        Finally
            If Not cart.IsDisposed Then cart.Close()
        End Try

        Dim submitted = New BrateNo.Services.PrintQueueService(modMain.SqlConnectionString).GetPrintQueue(queue.PrintQueueID)
        Assert.Equal(CLng(BrateNo.Common.Enums.PrintQueueStatuses.OpenPublic), submitted.PrintQueueStatusID)
        Assert.Equal("JANE DOE", submitted.ConfirmationName)
        Assert.Equal(1, submitted.SubmittedByID)
        Assert.True(submitted.SubmittedDate.HasValue)
        ' The workstation's next queue starts empty.
        Assert.Equal(0L, _OpenQueue().PrintQueueID)
    End Sub

    ''' <summary>
    ''' A page range queues only the pages it names that are public (page 2 is private).
    ''' </summary>
    <Fact>
    Public Sub PageRangeQueuesOnlyThePublicPagesNamed()
        Dim deed = _DeedToPrint()
        Using form As New BrateNo.Forms.Printing.PublicPrintingPrintDocumentForm(New List(Of PrintingDocument) From {deed})
            form.Show()
            _Control(Of RadioButton)(form, "RadioButtonPageRange").Checked = True
            _Control(Of TextBox)(form, "TextBoxPageRange").Text = "1-2"
            _Control(Of Button)(form, "ButtonAddToQueue").PerformClick()
        End Using
        Dim item = _OpenQueue().PrintQueueItems.Single()
        Assert.Equal(1, item.NumberOfPages.Value)
        Assert.Equal("1-2", item.Pages)
        For Each cart In Application.OpenForms.OfType(Of BrateNo.Forms.Printing.PublicPrintingCartForm)().ToList()
            cart.Close()
        Next
    End Sub

End Class
