' Shows every book type in a DevExpress grid and lets the user add, edit and delete them. The
' constructor builds the document service, reads the configurable book label for the captions,
' then binds the grid to the list the service returns. Edits re-fetch the full BookType by ID,
' hand it to EditBookTypeForm, copy its values back onto the bound list item and push them into
' the grid cells. Adding appends to the bound list, rebinds a copy sorted by TypeName and
' refocuses the new row. Deletes ask for confirmation first, with a different warning when
' instruments are linked to the book type.
Imports DevExpress.Utils
Imports Services.Constants
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo.Classes.Core
Imports BrateNo.Common.POCO
Imports BrateNo.Forms.Documents
Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo.Forms.Documents
Public Partial Class BookTypesList
    Inherits Form

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The service must exist before the label lookup and the grid load below, since both go
        ' through it.
        Me._documentService = New Services.DocumentService(SqlConnectionString)
        Me._bookLabel = Me._documentService.GetBookLabel()

        ButtonAddBookType.Text = String.Format("    Add {0} Type...", Me._bookLabel)
        Me.Text = String.Format("{0} Types", Me._bookLabel)

        Me._LoadGrid()
    End Sub

#End Region 'Constructors

#Region " Private Methods "

    Private Sub _EditRecord(selectedBookType As BookTypeListItem)
        ' The list item carries only grid columns, so the full record is loaded by ID for the edit
        ' dialog.
        Dim bookType As Common.POCO.BookType = Me._documentService.GetBookType(selectedBookType.BookTypeID)

        ' False opens the dialog in edit mode on the loaded record; the add button passes True.
        Using form As New EditBookTypeForm(False, bookType)
            form.ShowDialog(Me)
        End Using

        ' These values are copied back once the dialog closes, whatever result it returned, so the
        ' list item mirrors the BookType object the dialog was given.
        selectedBookType.AutoRoll = bookType.AutoRoll
        selectedBookType.AllowOverage = bookType.AllowOverage
        selectedBookType.AutoBook = bookType.AutoBook
        selectedBookType.BookTypeID = bookType.BookTypeID
        selectedBookType.CurrentBookName = bookType.CurrentBookName
        selectedBookType.IncrementType = bookType.IncrementType
        selectedBookType.MaxAvailablePages = bookType.MaxAvailablePages
        selectedBookType.NextPage = bookType.NextAvailablePage
        selectedBookType.TypeName = bookType.TypeName
    End Sub

    ''' <summary>
    ''' Scans the data rows in order and returns the handle of the first row whose object Equals the
    ''' given item, so a row is found by its object rather than by position in the list. With three
    ''' rows and the item in the third, it returns 2.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(row As BookTypeListItem) As Integer

        If row IsNot Nothing Then
            For i As Integer = 0 To Me.GridViewBookTypes.DataRowCount - 1
                If row.Equals(Me.GridViewBookTypes.GetRow(i)) Then
                    Return i
                End If
            Next
        End If

        ' Integer.MinValue is returned for a Nothing item or when no row matches.
        Return Integer.MinValue
    End Function

    Private Sub _HandleRowDoubleClick(gridView As DevExpress.XtraGrid.Views.Grid.GridView, cursorPosition As Point)
        Dim hi As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        ' Double-clicks on headers, footers or empty space hit no row and are ignored.
        If hi.InRow OrElse hi.InRowCell Then
            Dim rowHandle As Integer = hi.RowHandle
            Dim book As BookTypeListItem = TryCast(Me.GridViewBookTypes.GetRow(rowHandle), BookTypeListItem)
            If book IsNot Nothing Then
                Me._EditRecord(book)
                ' The cell writes refresh the grid display for this row after the dialog has
                ' closed.
                Me._UpdateGridRowFromBookType(book, rowHandle)
            End If
        End If
    End Sub

    Private Sub _LoadGrid()
        Dim bookTypes As List(Of BookTypeListItem) = Me._documentService.GetBookTypesList()
        ' This List object is later cast back from the view's DataSource when a new type is added.
        Me.GridControlBookTypes.DataSource = bookTypes
        Me.GridViewBookTypes.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Each value is written through SetRowCellValue, looking the column up by its field name.
    ''' </summary>
    Private Sub _UpdateGridRowFromBookType(bookType As BookTypeListItem, rowHandleToUpdate As Integer)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("AutoBook"), bookType.AutoBook)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("CurrentBookName"), bookType.CurrentBookName)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("IncrementTypeDescription"), bookType.IncrementTypeDescription)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("MaxAvailablePages"), bookType.MaxAvailablePages)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("NextPage"), bookType.NextPage)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("TypeName"), bookType.TypeName)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("BookTypeID"), bookType.BookTypeID)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("AutoRoll"), bookType.AutoRoll)
        Me.GridViewBookTypes.SetRowCellValue(rowHandleToUpdate, Me.GridViewBookTypes.Columns("AllowOverage"), bookType.AllowOverage)
    End Sub

#End Region 'Private Methods

#Region " Event Processing "

#Region " Form Events "

    Private Sub GridViewBookTypes_DoubleClick(sender As Object, e As EventArgs) Handles GridViewBookTypes.DoubleClick
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' MousePosition is in screen coordinates; CalcHitInfo needs them relative to the grid
        ' control.
        Dim pt As Point = Me.GridViewBookTypes.GridControl.PointToClient(MousePosition)
        Me._HandleRowDoubleClick(gv, pt)
    End Sub

    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim focusedRowHandle As Integer = Me.GridViewBookTypes.FocusedRowHandle
        Dim bookTypeID As BookTypeListItem = TryCast(Me.GridViewBookTypes.GetRow(focusedRowHandle), BookTypeListItem)
        ' The in-row buttons are told apart by Tag: 3 deletes and 2 edits; any other tag does
        ' nothing.
        If CInt(e.Button.Tag) = 3 Then  ''trash
            Dim instrumentService As New Services.InstrumentService(SqlConnectionString)
            ' Linked instrument IDs are fetched only to choose which confirmation text to show.
            Dim instrumentIDs As List(Of Integer) = instrumentService.GetInstrumentIDsAssciatedToBookType(bookTypeID.BookTypeID)
            Dim msg As String = String.Format("Are you sure you want to permantently delete the {0} Book Type?", bookTypeID.TypeName)
            Dim result As DialogResult
            If instrumentIDs.Any Then
                ' Button2 makes No the default, so pressing Enter does not delete.
                result = MessageBox.Show("This book type is associated with one or more instruments. Do you want to permanently delete this book type and disassociate these instruments?", "Delete Book Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Else
                result = MessageBox.Show(msg, "Delete Book Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                ' The record is removed from the database first; the grid row is dropped only
                ' after that call returns.
                Me._documentService.DeleteBookType(bookTypeID.BookTypeID)
                Me.GridViewBookTypes.DeleteRow(focusedRowHandle)
            End If
        ElseIf CInt(e.Button.Tag) = 2 Then  ''edit
            Me._EditRecord(bookTypeID)
            Me._UpdateGridRowFromBookType(bookTypeID, focusedRowHandle)
        End If
    End Sub

    Private Sub ButtonAddBookType_Click(sender As Object, e As EventArgs) Handles ButtonAddBookType.Click
        Dim bookType As New Common.POCO.BookType()
        ' True puts the dialog in add mode, filling the new, empty BookType.
        Using form As New EditBookTypeForm(True, bookType)
            Dim dr As DialogResult = form.ShowDialog(Me)
            ' Only an OK result adds a row; a cancelled dialog leaves the grid as it was.
            If dr = Windows.Forms.DialogResult.OK Then
                Dim bookTypeListItem As New BookTypeListItem()
                ' The view's DataSource is the list bound earlier, either by _LoadGrid or by a
                ' previous add.
                Dim rows As List(Of BookTypeListItem) = DirectCast(Me.GridViewBookTypes.DataSource, List(Of BookTypeListItem))
                bookTypeListItem.AutoBook = bookType.AutoBook
                bookTypeListItem.BookTypeID = bookType.BookTypeID
                bookTypeListItem.CurrentBookName = bookType.CurrentBookName
                bookTypeListItem.IncrementType = bookType.IncrementType
                bookTypeListItem.MaxAvailablePages = bookType.MaxAvailablePages
                bookTypeListItem.NextPage = bookType.NextAvailablePage
                bookTypeListItem.TypeName = bookType.TypeName
                bookTypeListItem.AutoRoll = bookType.AutoRoll
                bookTypeListItem.AllowOverage = bookType.AllowOverage

                rows.Add(bookTypeListItem)
                ' Rebinds a new list sorted by TypeName so the new type appears in order; the item
                ' object is kept, so it can be found below. With types A and C plus a new B, B
                ' lands at handle 1.
                Me.GridControlBookTypes.DataSource = (From item In rows Order By item.TypeName Select item).ToList()

                Dim rowHandle As Integer = Me._FindRowHandleByRowObject(bookTypeListItem)
                Me.GridViewBookTypes.FocusedRowHandle = rowHandle
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Tab moves focus down one row, wrapping from the last row to the first; with four rows, Tab
    ''' on handle 3 goes to 0.
    ''' </summary>
    Private Sub GridControlBookTypes_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControlBookTypes.ProcessGridKey
        If e.KeyCode = Keys.Tab Then
            Dim ColumnView As ColumnView = TryCast(Me.GridControlBookTypes.FocusedView, ColumnView)
            If ColumnView IsNot Nothing Then
                If ColumnView.FocusedRowHandle = Me.GridViewBookTypes.RowCount - 1 Then
                    ColumnView.FocusedRowHandle = 0
                Else
                    ColumnView.FocusedRowHandle += 1
                End If

                ' Marking the key handled keeps the grid's own Tab behaviour from also running.
                e.Handled = True
            End If
        End If
    End Sub

#End Region 'Form Events

#Region " Control Events "

#Region " Grid View Events "

    Private Sub GridViewBookTypes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridViewBookTypes.PopupMenuShowing
        ' Trims the grid's built-in context menu through a shared helper.
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

#End Region 'Grid View Events

#End Region 'Control Events

#End Region 'Event Processing

#Region " Variables "

    ''' <summary>
    ''' Built once in the constructor and used for every load, edit and delete.
    ''' </summary>
    Private ReadOnly _documentService As Services.DocumentService
    ''' <summary>
    ''' Configurable name for a book, read once and used only in the window and button captions.
    ''' </summary>
    Private ReadOnly _bookLabel As String

#End Region 'Variables

End Class
End Namespace
