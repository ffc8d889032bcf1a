' Loads a document's page images, legal descriptions and related-document links from the database
' into this form's controls. _LoadImages fills dtImages with one row per Images record for lDocID,
' swaps in a placeholder for private image types the user may not view, then sets the zoom and
' shows page 1. CacheCurrentAnnotations later writes the viewer's annotations back into the
' matching dtImages row as XMP text. LoadRelated fills two list views, one for documents this one
' refers to and one for documents referring to it, and LoadLegals fills and sorts the legals list,
' while _GetLegals builds LegalInfo entries numbered after the list's highest Sort. Every query
' runs on SharedConnection and needs lDocID set first.
Imports System.IO
Imports System.IO.Path
Imports System.Xml
Imports System.Data.OleDb
Imports System.Reflection
Imports BrateNo.EnumsAndStructs

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BrateNo.BratenoFormTemplate


    ''' <summary>
    ''' The stream is opened with FileShare.ReadWrite so a file another process still has open can
    ''' be read. The bitmap is converted to an AtalaImage before the bitmap and stream are released.
    ''' If the file does not exist, nothing is assigned and the function returns Nothing.
    ''' </summary>
    Public Function SafeLoadImageOld(ByVal Filename As String) As Atalasoft.Imaging.AtalaImage
        If File.Exists(Filename) Then
            Dim fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim b As New Bitmap(fs)
            SafeLoadImageOld = Atalasoft.Imaging.AtalaImage.FromBitmap(b)
            b.Dispose()
            fs.Close()
        End If
    End Function


    ''' <summary>
    ''' Rebuilds all image state from scratch: the data table, viewer images, undo list, current
    ''' annotation layer and thumbnails are cleared, then dtImages is refilled from the Images table
    ''' and the first page is shown.
    ''' </summary>
    Private Sub _LoadImages()
        Dim cmdImages As New OleDbCommand
        Dim encoding As New System.Text.UTF8Encoding()

        Dim sFilename As String
        Dim sResourcePath As String
        Dim ImgType As Integer
        Dim rsImages As OleDbDataReader
        Dim drNew As DataRow
        ' Holds the IDs of image types flagged private, each also used as its key, so Contains can
        ' test an ImageTypeID directly.
        Dim PrivateImages As Collection = GetPrivateImageTypes()
        Dim LoadPrivate As Boolean

        Dim AssemblyPath As String 'Assembly path
        Dim AssemblyLocation As String

        LoadPrivate = False

        'Use Assembly because Application.Startup does not return
        'valid value at Design Time.
        AssemblyLocation = System.Reflection.Assembly.GetEntryAssembly.Location

        'Updated logic to use GetDirectoryName method of Path class.
        AssemblyPath = Path.GetDirectoryName(AssemblyLocation)

        Dim sDocImgQuery As String
        Dim XMPData As String

        ' Users with the img_view_private right get the real files for private types; everyone
        ' else gets the placeholder image below.
        If CurrentUser.HasRights("img_view_private") Then LoadPrivate = True


        dtImages.Rows.Clear()
        Me.ContainsPrivateImages = False
        NonDocumentImages = 0
        Me.ImageControl.imgMain.Images.Clear()
        Me.ImageControl.imgMain.Undos.Clear()
        If Not Me.ImageControl.imgMain.Annotations.CurrentLayer Is Nothing Then
            Me.ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
        End If

        Me.iCurrentImage = 0
        Me.iTotalImages = 0
        Me.tvThumbs.Items.Clear()

        ' Image files live in an Images folder under resource_path, or under the application
        ' folder when that option is empty; for example resource_path C:\Res gives C:\Res\Images.
        sResourcePath = AppOptions.GetOption("resource_path")
        If sResourcePath = "" Then
            sResourcePath = Application.StartupPath & "\Images"
        Else
            sResourcePath = sResourcePath & "\Images"
        End If

        ' Ordering by PageNumber makes the row order of dtImages follow page order.
        sDocImgQuery = "SELECT * FROM Images WHERE DocID = " & Me.lDocID & " ORDER BY PageNumber"
        cmdImages.CommandText = sDocImgQuery
        cmdImages.Connection = SharedConnection
        rsImages = cmdImages.ExecuteReader

        Do While rsImages.Read
            ImgType = Val(rsImages("ImageTypeID"))
            ' The full path is the images folder, then RelativePath, then Filename; for example
            ' C:\Res\Images with vol1\b3 and p1.tif gives C:\Res\Images\vol1\b3\p1.tif, which is
            ' then split back into the Filename and Path columns.
            sFilename = sResourcePath & "\" & rsImages("RelativePath") & "\" & rsImages("Filename")
            drNew = dtImages.NewRow()
            drNew!ImageID = rsImages("ImageID")
            drNew!Filename = GetFileName(sFilename)
            drNew!Path = GetDirectoryName(sFilename)
            drNew!Page = rsImages("PageNumber")
            drNew!LastModified = rsImages("LastModified")
            drNew!ImageTypeID = ImgType
            ' Rows read here are marked old and not new, which sets them apart from rows created
            ' any other way.
            drNew!Status = "old"
            drNew!New = False
            ' XMP metadata embedded in the file is decoded as UTF-8 and stored; a missing file or
            ' unreadable metadata gives Nothing, and XMPData is left unset.
            If Not GetAnnotationData(sFilename) Is Nothing Then
                XMPData = encoding.GetString(GetAnnotationData(sFilename))
                drNew!XMPData = XMPData
            End If
            ' Any ImageTypeID above 1 counts toward NonDocumentImages; type 1 and lower do not.
            If ImgType > 1 Then NonDocumentImages = NonDocumentImages + 1
            ' Private rows are always added, so page count and page order stay the same either
            ' way. ContainsPrivateImages is set whatever the user's rights; without the right, the
            ' row is pointed at PrivateImage.png beside the executable and its XMP data is
            ' blanked, so neither the private picture nor its annotations reach the viewer.
            If PrivateImages.Contains(ImgType) Then
                Me.ContainsPrivateImages = True
                If Not LoadPrivate Then

                    sFilename = System.IO.Path.Combine(AssemblyPath, "PrivateImage.png")

                    drNew!Filename = GetFileName(sFilename)
                    drNew!Path = GetDirectoryName(sFilename)
                    drNew!XMPData = String.Empty
                End If
                dtImages.Rows.Add(drNew)
            Else
                dtImages.Rows.Add(drNew)
            End If
        Loop
        rsImages.Close()

        Me.ImageControl.imgMain.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Full

        ' A per-workstation default_zoom value is placed in the zoom box and applied; with no
        ' value the viewer fits the page to its width instead.
        Dim sZoom As String = AppOptions.GetOptionByWorkstation("default_zoom")
        If sZoom <> "" Then
            Me.ImageControl.tscZoom.Text = sZoom
            Me.ImageControl.ZoomImage()
        Else
            Me.ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            Me.ImageControl.tscZoom.Text = "Page Width"
        End If

        Me.ImageControl.imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection

        ' The total counts every row, placeholders included. DoEvents lets pending window messages
        ' run before page 1 is loaded and the current-image display is refreshed.
        iTotalImages = dtImages.Rows.Count
        If iTotalImages > 0 Then
            Application.DoEvents()
            iCurrentImage = 1
            LoadImage(1, False, True, True)
            UpdateCurrentImage()
        Else
            Me.ImageControl.tstCurrentImage.Text = ""
        End If

        Me.ImageControl.SetImageMode(ImageMode.Drag)


    End Sub

    ''' <summary>
    ''' Returns one more than the highest Sort among the listed legals, or 1 for an empty list; for
    ''' example Sort values 1, 4 and 2 give 5. Each item's Tag must hold a LegalInfo, otherwise
    ''' DirectCast throws.
    ''' </summary>
    Private Function _GetNextLegalSort() As Integer
        Dim iNext As Integer = 1

        For Each lvwItem As ListViewItem In Me.lvwLegals.Items
            Dim li As LegalInfo = DirectCast(lvwItem.Tag, LegalInfo)
            If li.Sort >= iNext Then
                iNext = li.Sort + 1
            End If
        Next

        Return iNext
    End Function

    ''' <summary>
    ''' Fetches the legals of docId through LegalsService and maps each to a LegalInfo whose Sort
    ''' continues after the list's current maximum; for example with a maximum of 3, two fetched
    ''' legals get 4 and 5. LegalID is set to -1 rather than a database ID, unlike the entries
    ''' LoadLegals reads.
    ''' </summary>
    Private Function _GetLegals(ByVal docId As Integer) As List(Of LegalInfo)
        Dim nextLegalSort As Integer = _GetNextLegalSort()
        Dim legalService As Services.LegalsService = New Services.LegalsService(modMain.SqlConnectionString)

        Dim legals As IList(Of BrateNo.Common.POCO.Legal) = legalService.GetDocumentLegals(docId)
        Dim results As List(Of LegalInfo) = New List(Of LegalInfo)

        For Each lg As BrateNo.Common.POCO.Legal In legals
            Dim newInfo As LegalInfo = New LegalInfo()

            newInfo.CityID = lg.CityId
            newInfo.SubdivisionID = lg.SubdivisionId
            newInfo.City = lg.CityName
            newInfo.Subdivision = lg.SubdivisionName
            newInfo.Lot = lg.Lot
            newInfo.Block = lg.Block
            newInfo.Twp = lg.Township
            newInfo.Rge = lg.Range
            newInfo.Sec = lg.Section
            newInfo.Abstract = lg.AbstractNumber
            newInfo.Survey = lg.SurveyName
            newInfo.Legal = lg.Legal
            newInfo.Sort = nextLegalSort
            newInfo.LegalID = -1
            nextLegalSort = nextLegalSort + 1

            'LegalCompare Cleanup (on the Fly)
            'LegalCompare is of type Int64 which does not allow assigning string or null values.
            Dim lngLegalCompare As Long = 0
            ' A missing LegalCompare leaves the stored value at 0.
            Dim lngNewLegalCompare As Long? = lg.LegalCompare
            If Not String.IsNullOrWhiteSpace(lngNewLegalCompare) Then
                lngLegalCompare = lngNewLegalCompare
            End If
            newInfo.LegalCompare = lngLegalCompare

            newInfo.Custom1 = lg.Custom1
            newInfo.Custom2 = lg.Custom2
            newInfo.Custom3 = lg.Custom3
            newInfo.Notes = lg.Notes
            newInfo.Page = lg.Page

            ' An abstract number of "0" is shown as blank, the same rule LoadLegals applies.
            If newInfo.Abstract = "0" Then
                newInfo.Abstract = ""
            End If

            results.Add(newInfo)
        Next

        Return results
    End Function

    ''' <summary>
    ''' Queries ServerDataDC for image types with Private set and adds each ImageTypeID both as item
    ''' and as key.
    ''' </summary>
    Public Function GetPrivateImageTypes() As Collection
        Dim Private_Images As New Collection
        Dim dc As New ServerDataDC
        Dim results = From t In dc.ImageTypes
                      Where t.Private = True

        For Each r In results
            Private_Images.Add(r.ImageTypeID, r.ImageTypeID)
        Next

        Return Private_Images
    End Function

    ''' <summary>
    ''' Returns the XMP bytes embedded in the image file. A missing file returns Nothing, and so
    ''' does any exception from the parser, since it is caught and ignored; callers test for Nothing
    ''' before decoding.
    ''' </summary>
    Public Function GetAnnotationData(ByVal Filename As String) As Byte()
        Dim Parser As New Atalasoft.Imaging.Metadata.XmpParser

        If File.Exists(Filename) Then
            Try
                Return Parser.BytesFromImage(Filename)
            Catch ex As Exception

            End Try
        End If
    End Function

    ''' <summary>
    ''' Redaction view mode is turned off first, so the annotations are saved outside that mode. The
    ''' current annotation layer is saved in XMP format, decoded as UTF-8 and stored in the first
    ''' dtImages row whose page equals Page; if Save gives Nothing or no row matches, nothing is
    ''' stored.
    ''' </summary>
    Public Sub CacheCurrentAnnotations(ByVal Page As Integer)
        Dim encoding As New System.Text.UTF8Encoding()

        Me.ImageControl.SetRedactionViewMode(False)

        Dim ImageAnn() As Byte = Me.ImageControl.imgMain.Annotations.Save(New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True))
        If ImageAnn Is Nothing Then Exit Sub
        Dim SettingData As String = encoding.GetString(ImageAnn)

        For Each r As DataRow In dtImages.Rows
            If Val(r!page) = Page Then
                r!XMPData = SettingData
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs two queries on lDocID: RelatedDocs rows where this document is the source go to
    ''' lvwRelateTo, and rows where it is the target go to lvwRelateFrom, each followed by a count
    ''' update.
    ''' </summary>
    Public Sub LoadRelated()
        Dim cmd As New OleDbCommand, rs As OleDbDataReader, sSQL As String
        Dim MaxSort As Integer = 0
        Dim lvwItem As ListViewItem
        Dim I As Integer = 0
        Dim ri As RelatedDocInfo
        Dim IncludeRestrictedStr As String

        ' Without the view_res right, restricted instruments are filtered out, but unlinked
        ' references with RelatedDocID 0 are kept, since they join to no instrument.
        If Not CurrentUser.HasRights("view_res") Then
            IncludeRestrictedStr = "AND (Instruments.Restricted = 0 OR RelatedDocs.RelatedDocID = 0) "
        Else
            IncludeRestrictedStr = ""
        End If

        Me.lvwRelateTo.Items.Clear()
        Me.lvwRelateFrom.Items.Clear()

        sSQL = "SELECT RelatedDocs.*, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, Instruments.Name " _
            & "FROM ((RelatedDocs LEFT JOIN Documents ON Documents.DocID = RelatedDocs.RelatedDocID) " _
            & "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.RelatedDocID) " _
            & "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " _
            & "WHERE RelatedDocs.DocID = " & Me.lDocID _
            & " AND (DocInstruments.IsPrimary = " & SQL_TRUE & " OR DocInstruments.IsPrimary is null) " _
            & IncludeRestrictedStr _
            & "ORDER BY SortOrder"

        cmd.Connection = SharedConnection
        cmd.CommandText = sSQL
        Debug.Print(sSQL)
        rs = cmd.ExecuteReader
        Do While rs.Read
            ' Resetting the structure clears every field for each row. Unlinked references
            ' therefore keep DocID 0 because that field is never assigned.
            ri = Nothing
            ' Linked references take number, book, page and instrument name from the joined
            ' tables; unlinked ones take them from the Related columns stored on the RelatedDocs
            ' row itself and have no instrument type.
            If rs("RelatedDocID") > 0 Then
                ri.DocID = CLng(rs("RelatedDocID") & "")
                ri.DocNumber = rs!DocNumber & ""
                ri.Book = rs!Book & ""
                ri.Page = rs!Page & ""
                ri.VolCert = rs!VolCert & ""
                ri.InstrumentType = rs!Name & ""

                ' A null SortOrder takes the previous value plus one; for example stored 3
                ' followed by a null gives 4, and a null first row gives 1.
                If rs("SortOrder") IsNot Convert.DBNull Then
                    MaxSort = rs("SortOrder")
                Else
                    MaxSort = MaxSort + 1
                End If
                ri.Sort = MaxSort
            Else
                ri.DocNumber = rs!RelatedDocNumber & ""
                ri.Book = rs!RelatedBook & ""
                ri.Page = rs!RelatedPage & ""
                ri.VolCert = rs!RelatedVolCert & ""
                ri.InstrumentType = ""
                If rs("SortOrder") IsNot Convert.DBNull Then
                    MaxSort = rs("SortOrder")
                Else
                    MaxSort = MaxSort + 1
                End If
                ri.Sort = MaxSort
            End If
            ' Released is true only when the column is present, not null and true.
            ri.Released = CBool((rs("Released") IsNot Nothing AndAlso rs("Released") IsNot DBNull.Value) AndAlso rs("Released"))
            ' FullRelease also sets OriginalRelease; flags not set here stay False from the reset.
            ' The icon is 0 for full and 1 for partial, with full taking precedence.
            If rs("FullRelease") = True Then
                ri.FullRelease = True
                ri.OriginalRelease = True
            End If
            If rs("PartialRelease") = True Then
                ri.PartialRelease = True
            End If
            ri.PrimaryID = rs!PrimaryID

            lvwItem = New ListViewItem
            lvwItem.Text = ri.DocNumber
            lvwItem.SubItems.Add(ri.VolCert)
            lvwItem.SubItems.Add(ri.Book)
            lvwItem.SubItems.Add(ri.Page & "")
            lvwItem.SubItems.Add(ri.InstrumentType)
            lvwItem.SubItems.Add(ri.Sort)
            If ri.FullRelease Then
                lvwItem.ImageIndex = 0
            ElseIf ri.PartialRelease Then
                lvwItem.ImageIndex = 1
            End If
            lvwItem.Tag = ri
            Me.lvwRelateTo.Items.Add(lvwItem)
            I = I + 1
        Loop
        rs.Close()
        ShowRelatedToCount()

        ' Padding each text number with zeros on the left and keeping a fixed width from the right
        ' makes text order match numeric order; for example 42 becomes eighteen zeros then 42,
        ' which sorts before 100. Rows are ordered by recording time first, then by these keys.
        sSQL = "SELECT RelatedDocs.*, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, " _
            & "DocInstruments.VolCert, Instruments.Name, RIGHT('00000000000000000000' + Documents.DocNumber,20) AS DocOrder, " _
            & "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber,20) AS RelatedDocOrder, " _
            & "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook,30) as BookOrder, " _
            & "RIGHT('0000000000' + RelatedDocs.RelatedPage,10) AS PageOrder FROM ((RelatedDocs LEFT JOIN Documents ON " _
            & "Documents.DocID = RelatedDocs.DocID) LEFT JOIN DocInstruments ON " _
            & "DocInstruments.DocID = RelatedDocs.DocID) LEFT JOIN Instruments ON " _
            & "Instruments.InstrumentID = DocInstruments.InstrumentID WHERE " _
            & "RelatedDocs.RelatedDocID = " & Me.lDocID _
            & " AND DocInstruments.IsPrimary = " & SQL_TRUE _
            & " ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"	'2/27/2008 - forced Related From to show in sort index [ vs. order of indexing]

        ' The released-by value is reset first so a previous document's value is not shown when no
        ' row qualifies.
        sReleasedBy = ""
        Me.txtReleasedBy.Text = ""
        cmd.Connection = SharedConnection
        cmd.CommandText = sSQL
        rs = cmd.ExecuteReader
        Do While rs.Read
            lvwItem = New ListViewItem
            lvwItem.Text = rs("DocNumber")
            lvwItem.SubItems.Add(rs("VolCert") & "")
            lvwItem.SubItems.Add(rs("Book") & "")
            lvwItem.SubItems.Add(rs("Page") & "")
            lvwItem.SubItems.Add(rs("Name") & "")
            If rs("FullRelease") = SQL_TRUE Then
                lvwItem.ImageIndex = 0
            ElseIf rs("PartialRelease") = SQL_TRUE Then
                lvwItem.ImageIndex = 1
            Else
                lvwItem.ImageIndex = -1
            End If
            ' If several rows qualify, the last one in query order is the one shown.
            If rs("Released") = SQL_TRUE And rs("DocID") > 0 Then
                sReleasedBy = lvwItem.Text
                Me.txtReleasedBy.Text = Me.sReleasedBy
            End If
            Me.lvwRelateFrom.Items.Add(lvwItem)
            I = I + 1
        Loop
        rs.Close()
        ShowRelatedFromCount()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Reads this document's Legals rows with their city and subdivision names and adds each
    ''' through AddLegalToList. Numeric fields go through Val, so blank or null values become 0.
    ''' After loading, the list is sorted with ListViewItemComparerInt on the chSort column and the
    ''' count is updated again.
    ''' </summary>
    Public Sub LoadLegals()
        Dim cmd As New OleDbCommand, sSQL As String, rs As OleDbDataReader
        Dim li As LegalInfo, lvwItem As ListViewItem
        Dim newLegalInfo As LegalInfo

        Me.lvwLegals.Items.Clear()
        sSQL = "SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName " _
            & "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) " _
            & "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " _
            & "WHERE DocID = " & Me.lDocID
        cmd.Connection = SharedConnection
        cmd.CommandText = sSQL
        rs = cmd.ExecuteReader
        Do While rs.Read
            li = Nothing
            li.CityID = Val(rs("CityID") & "")
            li.SubdivisionID = Val(rs("SubdivisionID") & "")
            li.City = rs!CityName & ""
            li.Subdivision = rs!SubdivisionName & ""
            li.Lot = rs!Lot & ""
            li.Block = rs!Block & ""
            li.Twp = rs!Twp & ""
            li.Rge = rs!Rge & ""
            li.Sec = rs!Sec & ""
            li.Abstract = rs!AbstractNumber & ""
            li.Survey = rs!SurveyName & ""
            li.Legal = rs!Legal & ""

            'LegalCompare Cleanup (on the Fly)
            'LegalCompare is of type Int64 which does not allow assigning string or null values.
            Dim NewLegalCompare As Object
            Dim lngLegalCompare As Long = 0
            ' Concatenating with an empty string turns a null column into "", which leaves the
            ' value at 0.
            NewLegalCompare = (rs("LegalCompare") & "")
            If Not String.IsNullOrWhiteSpace(NewLegalCompare) Then
                lngLegalCompare = NewLegalCompare
            End If
            li.LegalCompare = lngLegalCompare

            li.Custom1 = rs!Custom1 & ""
            li.Custom2 = rs!Custom2 & ""
            li.Custom3 = rs!Custom3 & ""
            li.Notes = rs!Notes & ""
            li.Sort = Val(rs!Sort & "")
            li.Page = Val(rs!Page & "")
            li.LegalID = Val(rs!LegalID & "")

            If li.Abstract = "0" Then
                li.Abstract = ""
            End If

            lvwItem = AddLegalToList(li)
            ' The LegalInfo is read back from the Tag of the item AddLegalToList returned.
            newLegalInfo = lvwItem.Tag
            If newLegalInfo.Sort = 1 Then 'there should be only one legal with Sort = 1 so saw no need to verify LegalID
                lvwItem.Selected = True
            End If
        Loop
        UpdateLegalCount()
        rs.Close()
        cmd.Dispose()

        lvwLegals.ListViewItemSorter = New ListViewItemComparerInt(chSort.Index) 'sort list view by the legals' sort order
        lvwLegals.Sort()
        UpdateLegalCount()
    End Sub

End Class
End Namespace
