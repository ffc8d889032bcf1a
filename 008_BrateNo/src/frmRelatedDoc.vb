Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' Enters one related document by number, or by book and page (and volume): the stored document
''' found is named with its instrument. OK adds it, "OK + Next" (Retry) adds it and asks for
''' another, Cancel adds nothing. A document cannot be related to itself.
''' </summary>
Public Class frmRelatedDoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The source document's number, book, page and volume identify the document being indexed, and
    ''' _Accept compares them with the entry so that a document cannot be related to itself.
    ''' </summary>
    Public SourceDocNumber As String
    Public SourceDocBook As String
    Public SourceDocPage As String
    Public SourceDocVolCert As String
    ''' <summary>The document form's volume label, whose caption the volume box takes.</summary>
    Public VolCertDisplay As Label
    ''' <summary>
    ''' In edit mode the "OK + Next" button is hidden, and Load fills an empty volume box from
    ''' SourceDocVolCert.
    ''' </summary>
    Public bEditMode As Boolean
    ''' <summary>
    ''' Seeds the Sort box on Load and receives its parsed value back when the entry is accepted.
    ''' </summary>
    Public iSort As Long
    ''' <summary>
    ''' Set by _Accept to the first matching document's ID, or to 0 when no stored document matches.
    ''' </summary>
    Public DocID As Long
    Public InstrumentName As String
    ''' <summary>The stored documents the entry names (empty when it names none).</summary>
    Public MatchingDocs As New List(Of DocInfo)

    Friend WithEvents txtDocNumber As New TextBox
    Friend WithEvents txtBook As New TextBox
    Friend WithEvents txtPage As New TextBox
    Friend WithEvents txtVolCert As New TextBox
    Friend WithEvents txtSort As New TextBox
    Friend WithEvents lblVolCert As New Label
    Friend WithEvents CopyLegalsCheckBox As New CheckBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnNext As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Me.Text = "Related Document"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(330, 210)
        Dim y As Integer = 12
        ' Each row is placed 26 pixels below the last, so the five rows start at y = 12, 38, 64,
        ' 90 and 116, and the checkbox that follows lands at y = 142.
        For Each pair In {Tuple.Create("Document Number", CType(txtDocNumber, Control)), Tuple.Create(BookLabel, CType(txtBook, Control)),
                          Tuple.Create(PageLabel, CType(txtPage, Control)), Tuple.Create("", CType(txtVolCert, Control)), Tuple.Create("Sort", CType(txtSort, Control))}
            ' The volume row reuses lblVolCert instead of a new label, so Load can give it its
            ' caption later.
            Dim lbl As Label = If(pair.Item2 Is txtVolCert, lblVolCert, New Label)
            If pair.Item2 IsNot txtVolCert Then lbl.Text = pair.Item1
            lbl.SetBounds(10, y + 3, 110, 20)
            pair.Item2.SetBounds(125, y, 190, 20)
            Me.Controls.Add(lbl)
            Me.Controls.Add(pair.Item2)
            y += 26
        Next
        CopyLegalsCheckBox.Text = "Copy legals"
        CopyLegalsCheckBox.SetBounds(125, y, 190, 20)
        btnOK.Text = "OK"
        btnOK.SetBounds(78, 175, 75, 25)
        btnNext.Text = "OK + Next"
        btnNext.SetBounds(159, 175, 75, 25)
        btnCancel.Text = "Cancel"
        btnCancel.SetBounds(240, 175, 75, 25)
        ' Only Cancel closes the dialog by itself; OK and Next have no DialogResult of their own
        ' and close only when _Accept succeeds.
        btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {CopyLegalsCheckBox, btnOK, btnNext, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Each getter trims the box text, so leading or trailing spaces never reach the checks or the
    ''' query; each setter stores the value exactly as given.
    ''' </summary>
    Public Property DocumentNumber As String
        Get
            Return txtDocNumber.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDocNumber.Text = value
        End Set
    End Property

    Public Property DocumentBook As String
        Get
            Return txtBook.Text.Trim
        End Get
        Set(ByVal value As String)
            txtBook.Text = value
        End Set
    End Property

    Public Property DocumentPage As String
        Get
            Return txtPage.Text.Trim
        End Get
        Set(ByVal value As String)
            txtPage.Text = value
        End Set
    End Property

    Public Property DocumentVolCert As String
        Get
            Return txtVolCert.Text.Trim
        End Get
        Set(ByVal value As String)
            txtVolCert.Text = value
        End Set
    End Property

    Private Sub frmRelatedDoc_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The caption follows the document form's volume label when one was supplied, otherwise
        ' the shared default in modMain.
        lblVolCert.Text = If(VolCertDisplay Is Nothing, modMain.VolCertLabel, VolCertDisplay.Text)
        txtSort.Text = CStr(iSort)
        ' Adding another only makes sense while adding.
        btnNext.Visible = Not bEditMode
        ' The volume box is only filled when it is still empty, so a volume set before showing the
        ' dialog is kept.
        If bEditMode And SourceDocVolCert IsNot Nothing And txtVolCert.Text = "" Then txtVolCert.Text = SourceDocVolCert
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If _Accept() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        If _Accept() Then
            Me.DialogResult = DialogResult.Retry
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks the entry and looks the document up. False (the dialog stays open) when nothing is
    ''' entered or the entry names the document being indexed.
    ''' </summary>
    Private Function _Accept() As Boolean
        ' An entry needs a number or both book and page; for example, book "12" with an empty page
        ' and no number is rejected.
        If DocumentNumber = "" And (DocumentBook = "" Or DocumentPage = "") Then
            MessageBox.Show("Enter a document number, or a " & BookLabel & " and " & PageLabel & ".", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Concatenating "" turns a Nothing source value into an empty string before trimming; the
        ' volume is not compared, so a matching book and page are rejected whatever the volume.
        If (DocumentNumber <> "" And DocumentNumber = (SourceDocNumber & "").Trim) Or
           (DocumentNumber = "" And DocumentBook = (SourceDocBook & "").Trim And DocumentPage = (SourceDocPage & "").Trim) Then
            MessageBox.Show("A document cannot be related to itself.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Val reads the leading number, so "3a" gives 3 and an empty box gives 0.
        iSort = Val(txtSort.Text)

        MatchingDocs = New List(Of DocInfo)
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        ' Only primary instrument rows are read; the LEFT JOIN keeps rows whose instrument has no
        ' Instruments record, and their name then comes back empty.
        cmd.CommandText = "SELECT Documents.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, " _
            & "DocInstruments.InstrumentID, Instruments.Name FROM (Documents INNER JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID) " _
            & "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocInstruments.IsPrimary = " & SQL_TRUE
        ' A document number takes precedence, and book, page and volume are ignored when one is
        ' entered; OleDb parameters bind by position, so they are added in the same order as their
        ' ? marks.
        If DocumentNumber <> "" Then
            cmd.CommandText &= " AND Documents.DocNumber = ?"
            cmd.Parameters.AddWithValue("@DocNumber", DocumentNumber)
        Else
            cmd.CommandText &= " AND DocInstruments.Book = ? AND DocInstruments.Page = ?"
            cmd.Parameters.AddWithValue("@Book", DocumentBook)
            cmd.Parameters.AddWithValue("@Page", DocumentPage)
            If DocumentVolCert <> "" Then
                cmd.CommandText &= " AND DocInstruments.VolCert = ?"
                cmd.Parameters.AddWithValue("@VolCert", DocumentVolCert)
            End If
        End If
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Do While rs.Read
            ' Appending "" turns database nulls into empty strings, and Val of an empty instrument
            ' ID gives 0.
            MatchingDocs.Add(New DocInfo With {.DocID = rs("DocID"), .DocNumber = rs("DocNumber") & "", .Book = rs("Book") & "", .Page = rs("Page") & "",
                                               .VolCert = rs("VolCert") & "", .InstrumentID = Val(rs("InstrumentID") & ""), .InstrumentName = rs("Name") & ""})
        Loop
        ' The reader is closed straight away because it holds the shared connection that other
        ' commands use.
        rs.Close()
        cmd.Dispose()

        ' The first document found fills in what the clerk left out; with none, the entry stays as typed.
        DocID = 0
        ' These are reset first so that a lookup which finds nothing cannot keep the values from
        ' an earlier one.
        InstrumentName = ""
        If MatchingDocs.Count > 0 Then
            Dim found As DocInfo = MatchingDocs(0)
            DocID = found.DocID
            InstrumentName = found.InstrumentName
            ' Only blank boxes are filled, through the properties that write back to the text
            ' boxes; for example, book 12 and page 34 gain the first match's document number.
            If DocumentNumber = "" Then DocumentNumber = found.DocNumber
            If DocumentBook = "" Then DocumentBook = found.Book
            If DocumentPage = "" Then DocumentPage = found.Page
            If DocumentVolCert = "" Then DocumentVolCert = found.VolCert
        End If
        ' The entry is accepted even when nothing matches, leaving DocID at 0 and MatchingDocs
        ' empty.
        Return True
    End Function

End Class
End Namespace
