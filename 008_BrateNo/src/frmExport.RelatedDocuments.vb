' Collects the documents linked to a given document, works out the output folder and file name for
' exported pages, and disables the form's inputs while showing its progress display.
' GetRelatedDetails queries the database for links in both directions and turns each result into
' an ExportDetails row flagged as related. SetFileNames reads the file-structure and naming
' options on the form and returns its results through ByRef parameters. Those parameters include
' the counters for missing book and page values, so numbering carries across calls.
Imports System.Data.Linq.SqlClient
Imports System.IO
Imports System.Data.Linq
Imports System.Threading

Namespace BrateNo
Partial Public Class frmExport
    Inherits BratenoFormTemplate

    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pbMain As System.Windows.Forms.ProgressBar
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents cboProfiles As System.Windows.Forms.ComboBox
    Friend WithEvents gbDocs As System.Windows.Forms.GroupBox
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents gbDestination As System.Windows.Forms.GroupBox
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveProfile As System.Windows.Forms.Button
    Friend WithEvents gbOutput As System.Windows.Forms.GroupBox

#Region "TemplateCode"
#Region "DeclarationsSection"

#Region "privateconstants"
#End Region

#Region "Publicvariables"
#End Region

#Region "Privatevariables"
#End Region

#End Region

#Region "ImplementationSection"

#Region "ProceduresandFunctions"
    Private Function GetRelatedDetails(ByVal documentId As Int32) As List(Of ExportDetails)
        Dim details As New List(Of ExportDetails)
        Using datacontext As New ServerDataDC
            ' The first query finds documents this one lists as related, and the second finds
            ' documents that list this one. Concat keeps both sets as they are, so a document
            ' linked in both directions appears twice at this point.
            Dim relatedItems = (From d In datacontext.Documents
                                Join rdTo In datacontext.RelatedDocs On d.DocID Equals rdTo.RelatedDocID
                                Where rdTo.DocID = documentId
                                Select d).Concat(From d In datacontext.Documents
                                Join rdFrom In datacontext.RelatedDocs On d.DocID Equals rdFrom.DocID
                                Where rdFrom.RelatedDocID = documentId
                                Select d)

            ' Both joins are left outer joins through DefaultIfEmpty, and only primary
            ' DocInstrument rows are matched. A document with no primary instrument still yields
            ' one row, with DocInstrument and Instrument set to Nothing. Distinct is applied to
            ' the whole projected row.
            Dim relatedResults = (From related In relatedItems
                            From DocInstrument In datacontext.DocInstruments.Where(Function(x) x.DocID = related.DocID And x.IsPrimary).DefaultIfEmpty
                            From Instrument In datacontext.Instruments.Where(Function(y) y.InstrumentID = DocInstrument.InstrumentID).DefaultIfEmpty
                            Select related, DocInstrument, Instrument).Distinct

            For Each c In relatedResults
                Dim dt As New ExportDetails
                dt.DocumentNumber = c.related.DocNumber
                dt.DocumentId = c.related.DocID
                dt.IsRelated = True
                dt.Pages = c.related.Pages
                dt.DateCreated = c.related.CreateDateTime
                ' These checks guard against the Nothing values produced by the outer joins. When
                ' there is no match, Book, Volume, Page and InstrumentType keep the defaults of
                ' ExportDetails.
                If Not c.DocInstrument Is Nothing Then
                    dt.Book = c.DocInstrument.Book
                    dt.Volume = c.DocInstrument.VolCert
                    dt.Page = c.DocInstrument.Page
                End If
                If Not c.Instrument Is Nothing Then
                    dt.InstrumentType = c.Instrument.Name
                End If
                details.Add(dt)
            Next
        End Using
        Return details
    End Function

    ''' <summary>
    ''' newFilename must already carry the extension to keep. If no structure option is checked,
    ''' newPath keeps the caller's value.
    ''' </summary>
    Private Sub SetFileNames(ByVal pageNumber As Integer, ByVal exportPath As String, ByVal relativePath As String, ByVal currentBook As String, ByVal currentPage As String, ByRef newPath As String, ByRef newFilename As String, ByRef bookCount As Integer, ByRef pageCount As Integer)

        ' THREAD-SAFETY - 2013.01.02
        If radFlattenFileStructure.Checked Then
            newPath = exportPath

        ElseIf radStandardFileStructure.Checked Then
            newPath = exportPath & "\" & relativePath

        ElseIf radBookFileStructure.Checked Then
            ' When the book is empty, pages go into a shared "No Book" folder.
            newPath = exportPath & "\" & If(currentBook = "", "No Book", currentBook)

        End If

        If chkUseBookPage.Checked Then
            ' No matter what filestructure is chosen, place the book and page number
            ' into the filename.

            If currentBook = "" Then
                ' currentBook is passed ByVal, so this placeholder changes only the file name and
                ' not the folder chosen above. For example, a bookCount of 2 gives "No Book(3)".
                bookCount = bookCount + 1
                currentBook = "No Book(" & bookCount.ToString & ")"
            End If

            If currentPage = "" Then
                pageCount = pageCount + 1
                currentPage = "No Page(" & pageCount.ToString & ")"
            End If

            ' With multi-page TIFF or PDF output, one file holds every page, so no page-number
            ' suffix is added.
            If chkMultiPageTIFFs.Checked Or SavePDFCheckBox.Checked Then
                newFilename = currentBook & "-" & currentPage & Path.GetExtension(newFilename)
            Else
                ' The page number is zero-padded to four digits. For example, book "12", page
                ' "34", page 7 and "x.tif" give "12-34-0007.tif".
                newFilename = currentBook & "-" & currentPage & "-" & pageNumber.ToString.PadLeft(4, CChar("0")) & Path.GetExtension(newFilename)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cancel is disabled along with every other input.
    ''' </summary>
    Private Sub DisableControls()

        picMain.Visible = True
        pbMain.Visible = True
        Me.Cursor = Cursors.WaitCursor

        cboProfiles.Enabled = False
        btnSaveProfile.Enabled = False

        gbDocs.Enabled = False
        gbFilter.Enabled = False
        gbDestination.Enabled = False
        gbOptions.Enabled = False
        gbOutput.Enabled = False

        btnExport.Enabled = False
        btnCancel.Enabled = False

    End Sub

#End Region

#End Region
#End Region
End Class
End Namespace
