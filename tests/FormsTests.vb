Imports System.Windows.Forms
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging.WinControls
Imports Xunit

''' <summary>
''' The page viewer the document and historical index screens hold (DocImageControl): the zoom the
''' workstation setting names, the paging it hands back to its form, and how redactions show; the
''' options' past recorders page and its add form; the document's party lists. The controls need
''' a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class FormsTests

    ''' <summary>
    ''' Drives the document page viewer control, the past recorders option page with its edit form,
    ''' and the party list editor through their named child controls, reading the state a user would
    ''' see. Viewer and ToolItem are the lookups the viewer tests share. They reach the image viewer
    ''' and the toolbar items by their designer names, so renaming any of these breaks every viewer
    ''' test. The recorder test picks a fresh database and writes term rows through the module's
    ''' shared connection. It then reloads the page to see the edit. Tests in the modMain collection
    ''' share that module's state, so xUnit runs them one at a time.
    ''' </summary>
    Private Shared Function Viewer(control As BrateNo.DocImageControl) As AnnotateViewer
        Return DirectCast(control.Controls("imgMain"), AnnotateViewer)
    End Function

    ''' <summary>
    ''' Items(name) gives Nothing for an unknown name, so a misspelt item surfaces as a null
    ''' reference where the item is used, not as a failed assertion.
    ''' </summary>
    Private Shared Function ToolItem(control As BrateNo.DocImageControl, name As String) As ToolStripItem
        Return DirectCast(control.Controls("tsImage"), ToolStrip).Items(name)
    End Function

    <Fact>
    Public Sub PageViewerZoomsAsTheZoomBoxNamesIt()
        Using control As New BrateNo.DocImageControl
            ' The zoom box must be filled first; the test checks that Page Width is among its
            ' entries before relying on it.
            control.LoadZoomRates()
            Dim zoomBox = DirectCast(ToolItem(control, "tscZoom"), ToolStripComboBox)
            Assert.Contains("Page Width", zoomBox.Items.Cast(Of String))

            zoomBox.Text = "Page Width"
            control.ZoomImage()
            ' A named mode maps to an automatic zoom mode rather than to a numeric factor.
            Assert.Equal(AutoZoomMode.FitToWidth, Viewer(control).AutoZoom)

            ' A percentage turns automatic zoom off and sets the factor: 150% becomes 1.5,
            ' compared to three decimal places.
            zoomBox.Text = "150%"
            control.ZoomImage()
            Assert.Equal(AutoZoomMode.None, Viewer(control).AutoZoom)
            Assert.Equal(1.5, Viewer(control).Zoom, 3)

            ' Text that names no zoom leaves the page as it was.
            zoomBox.Text = "Custom"
            control.ZoomImage()
            ' The factor from the step before, 1.5, is the one checked, so unknown text leaves the
            ' zoom unchanged instead of resetting it.
            Assert.Equal(1.5, Viewer(control).Zoom, 3)
        End Using
    End Sub

    <Fact>
    Public Sub PageViewerAsksItsFormForTheNextAndPreviousPage()
        Using control As New BrateNo.DocImageControl
            Dim asked As New List(Of String)
            ' The handlers record the order the events fire in, so the assertion checks that each
            ' button raises its own event and that nothing else fires.
            AddHandler control.LoadNextPage, Sub() asked.Add("next")
            AddHandler control.LoadPreviousPage, Sub() asked.Add("previous")

            ToolItem(control, "tsbNextImage").PerformClick()
            ToolItem(control, "tsbPreviousImage").PerformClick()

            Assert.Equal({"next", "previous"}, asked)
        End Using
    End Sub

    <Fact>
    Public Sub RedactionsShowTransparentOnScreenAndSolidForSaving()
        Using control As New BrateNo.DocImageControl
            Dim layer As New LayerAnnotation
            Dim redaction As New RectangleAnnotation
            layer.Items.Add(redaction)
            ' The redaction must sit in the viewer's current layer before the mode changes,
            ' because the brush switch is checked on that item.
            Viewer(control).Annotations.Layers.Add(layer)
            Viewer(control).Annotations.CurrentLayer = layer

            ' Assert.Same checks that the fill is the control's own brush object, not just an
            ' equal brush.
            control.ShowTransparentRedactions = True
            Assert.Same(control.TransparentRedactionBrush, redaction.Fill)

            ' Passing False gives the solid brush, the look used for saving.
            control.SetRedactionViewMode(False)
            Assert.Same(control.SolidRedactionBrush, redaction.Fill)
        End Using
    End Sub

    <Fact>
    Public Sub PastRecordersPageListsTheTermsAndTheEditFormSavesOne()
        SelectFreshDatabase()
        ' Each term is an Object array of name, start, and end, with Nothing for a term still
        ' running.
        For Each term In {({"SMITH ANN", New Date(2019, 1, 7), Nothing}), ({"JONES MARY", New Date(2010, 1, 4), New Date(2018, 12, 31)})}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = "INSERT INTO RecorderTermHistory (Name, TermStart, TermEnd) VALUES (?, ?, ?)"
                command.Parameters.AddWithValue("Name", term(0))
                command.Parameters.AddWithValue("TermStart", term(1))
                ' Nothing is turned into DBNull.Value so the running term is stored with a NULL
                ' end.
                command.Parameters.AddWithValue("TermEnd", If(term(2), DBNull.Value))
                command.ExecuteNonQuery()
            End Using
        Next

        Using page As New BrateNo.PastRecordersOptionControl
            ' The list shows the term inserted second as its first row, so rows are not in insert
            ' order.
            page.LoadOptions()
            Dim list = DirectCast(page.Controls("PastRecordersListView"), ListView)
            Dim rows = list.Items.Cast(Of ListViewItem).ToList()
            Assert.Equal({"JONES MARY", "SMITH ANN"}, rows.Select(Function(r) r.Text))
            ' Subitem 2 holds the end date in the current culture's short date format.
            Assert.Equal(New Date(2018, 12, 31).ToShortDateString, rows(0).SubItems(2).Text)
            ' The term still running has no end date.
            Assert.Equal("", rows(1).SubItems(2).Text)

            ' Editing hands the form the row's entry, as the Edit button does, and ends the term.
            Using editForm As New BrateNo.PastRecorderAddForm
                ' The row's Tag holds the entry the list was built from; handing it to the form
                ' opens that term for editing.
                editForm.EditingRecorderEntry = DirectCast(rows(1).Tag, BrateNo.RecorderTermHistory)
                editForm.Show()
                Assert.Equal("SMITH ANN", editForm.Controls("NameTextBox").Text)
                Dim termEnd = DirectCast(editForm.Controls("TermEndPicker"), DateTimePicker)
                ' An unchecked end picker stands for a term with no end date.
                Assert.False(termEnd.Checked)
                termEnd.Value = New Date(2022, 12, 30)
                termEnd.Checked = True
                DirectCast(editForm.Controls("OKButton"), Button).PerformClick()
                ' The form answers OK after accepting the edited entry.
                Assert.Equal(DialogResult.OK, editForm.DialogResult)
            End Using

            ' Reloading from the database shows the edit was stored, and the count of two shows it
            ' updated the entry rather than adding one.
            page.LoadOptions()
            rows = list.Items.Cast(Of ListViewItem).ToList()
            Assert.Equal(2, rows.Count)
            Assert.Equal(New Date(2022, 12, 30).ToShortDateString, rows(1).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PartyListAddsTheNameEnteredAtTheNextPosition()
        ' The party list is placed in a shown form so its child controls are created as they are
        ' on screen.
        Using host As New Form, parties As New BrateNo.PartyListEdit
            host.Controls.Add(parties)
            host.Show()
            ' The DataSource table supplies the columns; one stored party is added and the table
            ' is assigned back so the control binds to that row.
            Dim table As DataTable = parties.DataSource
            Dim stored = table.NewRow()
            stored("PartyID") = 7
            stored("PartyName") = "SMITH JOHN"
            table.Rows.Add(stored)
            parties.DataSource = table
            ' With one stored row, the new name goes to position 2.
            parties.MoveFirst()
            Dim heard As New List(Of String)
            AddHandler parties.RowAdded, Sub(position) heard.Add("added " & position)
            AddHandler parties.RowChanged, Sub(position, value) heard.Add("changed " & position & " " & value)

            Dim box = parties.Controls("NewPartyTextBox")
            box.Text = "DOE JANE"
            ' OnKeyDown is protected, so reflection calls it on the text box to simulate Enter
            ' without a real keystroke.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})

            ' Enter raises RowAdded and then RowChanged, each with the new position, and
            ' RowChanged also carries the typed name.
            Assert.Equal({"added 2", "changed 2 DOE JANE"}, heard)
            Assert.Equal("DOE JANE", table.Rows(1)("PartyName"))
            ' SortOrder follows the position, so one stored row makes the new one 2.
            Assert.Equal(2, table.Rows(1)("SortOrder"))
            ' The box is emptied, ready for the next name.
            Assert.Equal("", box.Text)
        End Using
    End Sub

End Class
