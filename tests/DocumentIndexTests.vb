Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Xunit

''' <summary>
''' The document window's index side (frmDocument): documents indexed from File > Direct Indexing
''' with parties, legals, related documents and assessor numbers, shown again by previous/next; the
''' rules its handlers rest on (legal text, checks on leaving a field, township and range digits,
''' releases, values not carried from one document to the next). Needs a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class DocumentIndexTests

    Private Shared Function Field(Of T)(form As BrateNo.frmDocument, name As String) As T
        Return DocumentFormTests.Field(Of T)(form, name)
    End Function

    ''' <summary>
    ''' A fresh database with a city and its subdivision (lot 5 of block 2 active), a TRS and the
    ''' office's digits; documents keep the numbers typed.
    ''' </summary>
    Private Shared Sub SelectIndexingDatabase(Optional twpDigits As Integer = 3)
        DocumentFormTests.SelectFreshDatabase()
        TestDatabase.Execute("INSERT INTO Cities (CityID, CityName) VALUES (1, 'OAK CITY')",
                             "INSERT INTO Subdivisions (SubdivisionID, CityID, SubdivisionName) VALUES (7, 1, 'OAK HILLS')",
                             "INSERT INTO SubdivisionUnits (SubdivisionID, Block, Lot, Status) VALUES (7, '2', '5', 1)",
                             "INSERT INTO TRS (Township, Range, Section) VALUES ('12', '34', '5')",
                             "INSERT INTO Options (OptionKey, OptionValue) VALUES ('max_twp_digits', '" & twpDigits & "'), ('max_rge_digits', '3')",
                             "UPDATE Departments SET UseAutoNumber = 0 WHERE DeptID = 1")
    End Sub

    ''' <summary>Raises a control's event as a key, the mouse or a change of focus does (its On... method).</summary>
    Friend Shared Sub Raise(control As Control, method As String, e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>Brings a section page forward, as its buttons only act while shown.</summary>
    Private Shared Sub ShowPage(form As BrateNo.frmDocument, page As String)
        Field(Of DevExpress.XtraTab.XtraTabControl)(form, "tabSections").SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(form, page)
    End Sub

    Private Shared Sub PressEnter(control As Control)
        Raise(control, "OnKeyDown", New KeyEventArgs(Keys.Return))
    End Sub

    ''' <summary>A new legal typed into the legal tab's boxes and added with Enter.</summary>
    Private Shared Sub AddLegal(form As BrateNo.frmDocument, legal As String, Optional lot As String = "", Optional block As String = "", Optional twp As String = "", Optional rge As String = "", Optional sec As String = "")
        ShowPage(form, "tabLegal")
        Field(Of SimpleButton)(form, "btnLegalNew").PerformClick()
        If lot <> "" Then
            Field(Of ComboBox)(form, "cboCity").SelectedValue = 1
            Field(Of ComboBox)(form, "cboSubdiv").SelectedValue = 7
        End If
        For Each box In {Tuple.Create("txtLot", lot), Tuple.Create("txtBlock", block), Tuple.Create("txtTwp", twp), Tuple.Create("txtRge", rge), Tuple.Create("txtSec", sec), Tuple.Create("txtLegal", legal)}
            Field(Of TextBox)(form, box.Item1).Text = box.Item2
        Next
        PressEnter(Field(Of TextBox)(form, "txtLegal"))
    End Sub

    ''' <summary>A related document entered by number in the related document dialog; a release chosen from the list's menu.</summary>
    Private Shared Sub AddRelated(form As BrateNo.frmDocument, number As String, releaseMenuItem As String)
        SetupTests.WhenShown(Of BrateNo.frmRelatedDoc)(Sub(dialog)
                                                           dialog.DocumentNumber = number
                                                           dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                                       End Sub)
        ShowPage(form, "tabRelating")
        Field(Of SimpleButton)(form, "btnRelatedNew").PerformClick()
        Dim related = Field(Of ListView)(form, "lvwRelateTo")
        related.SelectedItems.Clear()
        related.Items(related.Items.Count - 1).Selected = True
        Field(Of MenuItem)(form, releaseMenuItem).PerformClick()
    End Sub

    ''' <summary>Number, instrument, document date and amounts of a document, with a grantor and a grantee.</summary>
    Private Shared Sub TypeDocument(form As BrateNo.frmDocument, number As String, documentDate As Date, consideration As String, Optional mortgage As String = "", Optional description As String = "")
        Field(Of Control)(form, "txtDocID").Text = number
        Field(Of ComboBox)(form, "cboInstrument").SelectedValue = 5
        Field(Of Control)(form, "DocumentDatePicker").Text = documentDate.ToShortDateString
        For Each amount In {Tuple.Create("txtConsideration", consideration), Tuple.Create("MortgageAmountTextBox", mortgage)}
            Field(Of TextBox)(form, amount.Item1).Text = amount.Item2
            Raise(Field(Of TextBox)(form, amount.Item1), "OnLeave", EventArgs.Empty)
        Next
        Field(Of TextBox)(form, "txtDescription").Text = description
        CType(Field(Of BrateNo.PartyListEdit)(form, "pleGrantors").DataSource, DataTable).Rows.Add(DBNull.Value, "SMITH " & number)
        CType(Field(Of BrateNo.PartyListEdit)(form, "pleGrantees").DataSource, DataTable).Rows.Add(DBNull.Value, "DOE " & number)
    End Sub

    Private Shared Sub Click(form As BrateNo.frmDocument, button As String)
        Field(Of DevExpress.XtraBars.BarButtonItem)(form, button).PerformClick()
    End Sub

    ''' <summary>The index the documents hold in the database (null read as empty), less who changed them last and when.</summary>
    Private Shared Function StoredIndex() As List(Of String)
        Dim rows As New List(Of String)
        For Each table In {"Documents", "DocInstruments", "Parties", "Legals", "RelatedDocs", "AssessorNumbers"}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = "SELECT * FROM " & table
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(table & ": " & String.Join("|", Enumerable.Range(0, reader.FieldCount).Where(Function(i) Not reader.GetName(i).StartsWith("LastMod")).Select(Function(i) reader(i) & "")))
                    End While
                End Using
            End Using
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Two deeds indexed in the window File > Direct Indexing opens, the first kept by Save &amp; New:
    ''' each with its grantor and grantee, the first with a lot-and-block legal whose text is no
    ''' aliquot legal, a section legal with its quarter, a partially released document and an
    ''' assessor number, the second releasing the first in full. Previous shows the first as saved,
    ''' and unlocking and saving each leaves the database as it was.
    ''' </summary>
    <Fact>
    Public Sub DocumentsIndexedFromDirectIndexingShowAndSaveAgainAsSaved()
        SelectIndexingDatabase()
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            SetupTests.MenuItem(main, "Direct Indexing").PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmDocument)().Single()

            TypeDocument(form, "D-1", New Date(2024, 12, 1), "150000", "90000", "FIRST LIEN")
            AddLegal(form, "LOT5BLOCK2OAKHILLS", lot:="5", block:="2")
            AddLegal(form, "32", twp:="12", rge:="34", sec:="5")
            AddRelated(form, "OLD-1", "miRelatedPartialRelease")
            Field(Of TextEdit)(form, "txtAssessorFrom").Text = "12-345-678"
            PressEnter(Field(Of TextEdit)(form, "txtAssessorFrom"))
            Click(form, "tbbSaveAndNew")
            Dim first As Long = CLng(TestDatabase.Scalar("SELECT DocID FROM Documents WHERE DocNumber = 'D-1'"))

            TypeDocument(form, "D-2", New Date(2024, 12, 5), "1000")
            AddRelated(form, "D-1", "miRelatedFullRelease")
            Click(form, "tbbSave")

            Assert.Equal({"5|2|LOT5BLOCK2OAKHILLS|1|7|0", "12|34|5|32|0|0|" & New BrateNo.LegalUtil.PatternProvider().GetPattern("NE4SW4").ToInt64()},
                         StoredLegals(first))
            Assert.Equal({"0|OLD-1|1|0|0", first & "|D-1|0|1|1"}, TestDatabase.Scalar("SELECT group_concat(RelatedDocID || '|' || RelatedDocNumber || '|' || PartialRelease || '|' || FullRelease || '|' || Released, ',') FROM RelatedDocs").ToString().Split(","c))
            Assert.Equal("12-345-678", TestDatabase.Scalar("SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = " & first))
            Assert.Equal(4L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Parties")))
            Dim saved = StoredIndex()

            Click(form, "tbbUnlock")
            Click(form, "tbbSave")
            Click(form, "tbbNavPrev")
            Assert.Equal(first, form.lDocID)
            Assert.Equal({New Date(2024, 12, 1).ToShortDateString, "150,000.00", "90,000.00", "FIRST LIEN", "D-2"},
                         {"DocumentDatePicker", "txtConsideration", "MortgageAmountTextBox", "txtDescription", "txtReleasedBy"}.Select(Function(n) Field(Of Control)(form, n).Text))
            Assert.Equal(2, Field(Of ListView)(form, "lvwLegals").Items.Count)
            Click(form, "tbbUnlock")
            Click(form, "tbbSave")
            Assert.Equal(saved, StoredIndex())
        End Using
    End Sub

    ''' <summary>
    ''' Document > Preview Integration XML of a deed with a lot-and-block legal in a subdivision and a
    ''' section legal, an assessor number and a related document lists each legal and the parcel.
    ''' </summary>
    <Fact>
    Public Sub PreviewIntegrationXmlListsEachLegalAndTheParcelOfADeed()
        SelectIndexingDatabase()
        Dim listing As String = Nothing
        Using form As New BrateNo.frmDocument
            form.Show()
            TypeDocument(form, "D-1", Today, "1000")
            AddLegal(form, "LOT5BLOCK2OAKHILLS", lot:="5", block:="2")
            AddLegal(form, "32", twp:="12", rge:="34", sec:="5")
            AddRelated(form, "OLD-1", "miRelatedPartialRelease")
            Field(Of TextEdit)(form, "txtAssessorFrom").Text = "12-345-678"
            PressEnter(Field(Of TextEdit)(form, "txtAssessorFrom"))
            Click(form, "tbbSave")
            SetupTests.WhenShown(Of BrateNo.PreviewIntegrationXmlForm)(Sub(preview)
                                                                           listing = preview.Controls.Find("XmlTextBox", True).Single().Text
                                                                           preview.Close()
                                                                       End Sub)
            Click(form, "PreviewIntegrationBarButton")
        End Using
        Dim document = System.Xml.Linq.XElement.Parse(listing)
        Assert.Equal({"OAK CITYOAK HILLSLot: 5Block: 2", "51234Lot: Block: "}, document.Elements("LegalSummary").Select(Function(l) l.Value))
        Assert.Equal("12-345-678", document.Element("ParcelNumber").Value)
    End Sub

    ''' <summary>A document not in the system released in full stays released through a later save of the document.</summary>
    <Fact>
    Public Sub FullReleaseOfADocumentNotInTheSystemIsKeptByALaterSave()
        SelectIndexingDatabase()
        Dim docId As Long
        Using form As New BrateNo.frmDocument
            form.Show()
            TypeDocument(form, "D-1", Today, "")
            AddRelated(form, "OLD-1", "miRelatedFullRelease")
            Click(form, "tbbSave")
            docId = form.lDocID
        End Using
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            Click(form, "tbbUnlock")
            Click(form, "tbbSave")
        End Using
        Assert.Equal("0|1|1", TestDatabase.Scalar("SELECT PartialRelease || '|' || FullRelease || '|' || Released FROM RelatedDocs WHERE DocID = " & docId))
    End Sub

    Private Shared Function StoredLegals(docId As Long) As String()
        Dim legals As New List(Of String)
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = "SELECT Lot, Block, Twp, Rge, Sec, Legal, CityID, SubdivisionID, LegalCompare FROM Legals WHERE DocID = " & docId & " ORDER BY Sort"
            Using reader = command.ExecuteReader()
                While reader.Read()
                    legals.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i) & "").Where(Function(v) v <> "")))
                End While
            End Using
        End Using
        Return legals.ToArray()
    End Function

    ''' <summary>
    ''' The legal box's text is read for the quarters it names, as the section picture shows (an
    ''' ordinary legal names none), and a part clicked in the picture writes its legal; leaving the
    ''' lot or block marks a lot the subdivision does not hold, leaving an end lot one that makes
    ''' no range.
    ''' </summary>
    <Fact>
    Public Sub LegalTextIsReadForItsQuartersAndLotsAreCheckedOnLeavingTheirBoxes()
        SelectIndexingDatabase()
        TestDatabase.Execute("INSERT INTO Options (OptionKey, OptionValue) VALUES ('lgl_verify_block_lot', 'yes')")
        Using form As New BrateNo.frmDocument
            form.Show()
            Dim grid = Field(Of BrateNo.ctlLegalGrid)(form, "lglGrid")
            ShowPage(form, "tabLegal")
            Field(Of SimpleButton)(form, "btnLegalNew").PerformClick()
            Field(Of TextBox)(form, "txtLegal").Text = "32"
            Assert.Equal(New BrateNo.LegalUtil.PatternProvider().GetPattern("NE4SW4").ToInt64(), grid.Value.ToInt64())
            Field(Of TextBox)(form, "txtLegal").Text = "LOT5BLOCK2OAKHILLS"
            Assert.True(grid.Value.IsEmpty)
            Raise(grid, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
            Assert.Equal("11", Field(Of TextBox)(form, "txtLegal").Text)

            Field(Of ComboBox)(form, "cboCity").SelectedValue = 1
            Field(Of ComboBox)(form, "cboSubdiv").SelectedValue = 7
            Field(Of TextBox)(form, "txtBlock").Text = "2"
            For Each lot In {"9", "5"}
                Field(Of TextBox)(form, "txtLot").Text = lot
                Raise(Field(Of TextBox)(form, "txtLot"), "OnLeave", EventArgs.Empty)
                Assert.Equal(If(lot = "9", Drawing.Color.OrangeRed, Drawing.Color.Black), Field(Of TextBox)(form, "txtLot").ForeColor)
            Next
            For Each lotEnd In {"2", "7"}
                Field(Of TextBox)(form, "txtLotEnd").Text = lotEnd
                Raise(Field(Of TextBox)(form, "txtLotEnd"), "OnLeave", EventArgs.Empty)
                Assert.Equal(If(lotEnd = "2", Drawing.Color.OrangeRed, Drawing.Color.Black), Field(Of TextBox)(form, "txtLotEnd").ForeColor)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A township longer than the office's max_twp_digits shows red on leaving its box and the legal
    ''' is refused with the reason; one within the digits is added.
    ''' </summary>
    <Fact>
    Public Sub TownshipLongerThanTheOfficesDigitsIsMarkedAndRefused()
        SelectIndexingDatabase(twpDigits:=2)
        Dim warnings As New List(Of String)
        Dim cancelWarnings = DocumentFormTests.CancelWarningLists(warnings)
        Using form As New BrateNo.frmDocument
            form.Show()
            Dim twp = Field(Of TextBox)(form, "txtTwp")
            For Each township In {"123", "12"}
                AddLegal(form, "", twp:=township, rge:="34", sec:="5")
                Raise(twp, "OnLeave", EventArgs.Empty)
                Assert.Equal(If(township = "123", Drawing.Color.OrangeRed, Drawing.Color.Black), twp.ForeColor)
                If township = "123" Then Field(Of SimpleButton)(form, "btnLegalCancel").PerformClick()
            Next
            Assert.Equal({"12"}, Field(Of ListView)(form, "lvwLegals").Items.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, BrateNo.EnumsAndStructs.LegalInfo).Twp))
        End Using
        cancelWarnings.Stop()
        Assert.Equal({"Length of Township 123 is greater than the maximum allowed."}, warnings)
    End Sub

    ''' <summary>
    ''' A legal inserted before the one selected takes its place; ordered by a column (clicked twice,
    ''' the other way) and kept with Set Sort Order, the legals are saved in the order shown.
    ''' </summary>
    <Fact>
    Public Sub LegalsInsertedAndOrderedAreSavedInTheOrderShown()
        SelectIndexingDatabase()
        Using form As New BrateNo.frmDocument
            form.Show()
            Field(Of Control)(form, "txtDocID").Text = "L-1"
            Field(Of ComboBox)(form, "cboInstrument").SelectedValue = 5
            For Each legal In {"A", "C", "D"}
                AddLegal(form, legal)
            Next
            Dim legals = Field(Of ListView)(form, "lvwLegals")
            Dim shown = Function() legals.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(9).Text & i.SubItems(14).Text)
            legals.SelectedItems.Clear()
            legals.Items(1).Selected = True
            Field(Of MenuItem)(form, "LegalInsertBeforeMenuItem").PerformClick()
            Field(Of TextBox)(form, "txtLegal").Text = "B"
            PressEnter(Field(Of TextBox)(form, "txtLegal"))
            Assert.Equal({"A1", "B2", "C3", "D4"}, shown())

            Raise(legals, "OnColumnClick", New ColumnClickEventArgs(9))
            Raise(legals, "OnColumnClick", New ColumnClickEventArgs(9))
            Assert.Equal({"D4", "C3", "B2", "A1"}, shown())
            Field(Of SimpleButton)(form, "SetLegalSortButton").PerformClick()
            Click(form, "tbbSave")
            Assert.Equal({"D", "C", "B", "A"}, StoredLegals(form.lDocID).Select(Function(l) l.Split("|"c)(0)))
        End Using
    End Sub

    ''' <summary>
    ''' A related document released in full from the related list's menu, then partially instead:
    ''' saved and shown so; a stored document released in full shows who released it.
    ''' </summary>
    <Fact>
    Public Sub ReleasesChosenFromTheRelatedMenuAreSavedAndShown()
        SelectIndexingDatabase()
        Dim docIds As New List(Of Long)
        For Each number In {"D-1", "D-2"}
            Using form As New BrateNo.frmDocument
                form.Show()
                TypeDocument(form, number, Today, "")
                If number = "D-2" Then
                    AddRelated(form, "D-1", "miRelatedFullRelease")
                    AddRelated(form, "OLD-1", "miRelatedFullRelease")
                    Dim related = Field(Of ListView)(form, "lvwRelateTo")
                    Assert.Equal({0, 0}, related.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
                    Field(Of MenuItem)(form, "miRelatedPartialRelease").PerformClick()
                    Assert.Equal({0, 1}, related.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
                End If
                Click(form, "tbbSave")
                docIds.Add(form.lDocID)
            End Using
        Next

        Assert.Equal({"D-1|0|1|1", "OLD-1|1|0|0"}, TestDatabase.Scalar("SELECT group_concat(RelatedDocNumber || '|' || PartialRelease || '|' || FullRelease || '|' || Released, ',') FROM RelatedDocs WHERE DocID = " & docIds(1)).ToString().Split(","c))
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docIds(1))
            form.Show()
            Assert.Equal({0, 1}, Field(Of ListView)(form, "lvwRelateTo").Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
            form.OpenDoc(docIds(0))
            Assert.Equal("D-2", Field(Of TextBox)(form, "txtReleasedBy").Text)
            form.OpenDoc(docIds(1))
            Assert.Equal("", Field(Of TextBox)(form, "txtReleasedBy").Text)
        End Using
    End Sub

    ''' <summary>A user without the view_res right is not shown a related document of a restricted instrument; one not in the system stays listed.</summary>
    <Fact>
    Public Sub RelatedDocumentOfARestrictedInstrumentIsHiddenWithoutTheRight()
        SelectIndexingDatabase()
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Code, Active, Restricted) VALUES (6, 'Sealed Order', 'SO', 1, 1)",
                             "INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (1, 'D-1', 1), (2, 'D-2', 1)",
                             "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 6, 1), (2, 5, 1)",
                             "INSERT INTO RelatedDocs (DocID, RelatedDocID, RelatedDocNumber, SortOrder, PartialRelease, FullRelease, Released) VALUES (2, 1, 'D-1', 1, 0, 0, 0), (2, 0, 'OLD-1', 2, 0, 0, 0)",
                             "DELETE FROM RoleKeys WHERE KeyID = 'view_res'")
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        Using form As New BrateNo.frmDocument
            form.OpenDoc(2)
            form.Show()
            Assert.Equal({"OLD-1"}, Field(Of ListView)(form, "lvwRelateTo").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        End Using
    End Sub

    ''' <summary>A legal of a lot alone is added without a warning.</summary>
    <Fact>
    Public Sub LegalOfALotAloneIsAdded()
        SelectIndexingDatabase()
        Dim warnings As New List(Of String)
        Dim cancelWarnings = DocumentFormTests.CancelWarningLists(warnings)
        Using form As New BrateNo.frmDocument
            form.Show()
            ShowPage(form, "tabLegal")
            Field(Of SimpleButton)(form, "btnLegalNew").PerformClick()
            Field(Of TextBox)(form, "txtLot").Text = "5"
            PressEnter(Field(Of TextBox)(form, "txtLegal"))
            Assert.Equal({"5"}, Field(Of ListView)(form, "lvwLegals").Items.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, BrateNo.EnumsAndStructs.LegalInfo).Lot))
        End Using
        cancelWarnings.Stop()
        Assert.Empty(warnings)
    End Sub

    ''' <summary>
    ''' Next from a document with a date, amounts, description and expiry shows the next one's own
    ''' (amounts and description none); saved again it keeps none. Save &amp; New starts the new
    ''' document without them.
    ''' </summary>
    <Fact>
    Public Sub NextDocumentShowsItsOwnValuesNotThePreviousOnes()
        SelectIndexingDatabase()
        Dim shown = Function(form As BrateNo.frmDocument) {"DocumentDatePicker", "txtConsideration", "MortgageAmountTextBox", "txtDescription", "ExpiratationDatePicker"}.Select(Function(n) Field(Of Control)(form, n).Text)
        Using form As New BrateNo.frmDocument
            form.Show()
            TypeDocument(form, "A", New Date(2024, 12, 1), "150000", "90000", "FIRST LIEN")
            Field(Of Control)(form, "ExpiratationDatePicker").Text = New Date(2029, 12, 1).ToShortDateString
            Click(form, "tbbSaveAndNew")
            Assert.Equal({"", "", "", "", ""}, shown(form))
            TypeDocument(form, "B", New Date(2024, 12, 5), "1000")
            Click(form, "tbbSave")
            Dim second As Long = form.lDocID
            Dim stored = StoredIndex()

            Click(form, "tbbNavPrev")
            Assert.Equal({New Date(2024, 12, 1).ToShortDateString, "150,000.00", "90,000.00", "FIRST LIEN", New Date(2029, 12, 1).ToShortDateString}, shown(form))
            Click(form, "tbbNavNext")
            Assert.Equal(second, form.lDocID)
            Assert.Equal({New Date(2024, 12, 5).ToShortDateString, "1,000.00", "", "", ""}, shown(form))
            Click(form, "tbbUnlock")
            Click(form, "tbbSave")
            Assert.Equal(stored, StoredIndex())
        End Using
    End Sub

    ''' <summary>Next from a document with a lot-and-block legal to one with none leaves the lot box empty.</summary>
    <Fact>
    Public Sub NextDocumentWithNoLegalLeavesTheLotBoxEmpty()
        SelectIndexingDatabase()
        Using form As New BrateNo.frmDocument
            form.Show()
            TypeDocument(form, "A", Today, "")
            AddLegal(form, "LOT5BLOCK2OAKHILLS", lot:="5", block:="2")
            Click(form, "tbbSaveAndNew")
            TypeDocument(form, "B", Today, "")
            Click(form, "tbbSave")

            Click(form, "tbbNavPrev")
            Assert.Equal("5", Field(Of TextBox)(form, "txtLot").Text)
            Click(form, "tbbNavNext")
            Assert.Equal("", Field(Of TextBox)(form, "txtLot").Text)
        End Using
    End Sub

End Class
