' Loads, saves, fills and prints a label layout made of positioned text, box and image items, with
' a primary layout for the first page and a secondary one for later pages. A layout is read from
' or written to XML. LoadFields then gathers document, receipt, user, fee and option values into
' name/value pairs and builds a list of document pages to print. Printing wires PDBeginPrint and
' PDPrintPage to a PrintDocument; each page event takes the next page from that list, substitutes
' the values into every item's text through DoFieldSubstitute and draws the items.
' GetRenderedLabel follows the same steps into a bitmap, and both paths need LoadFields to have
' run first.
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization
Namespace BrateNo
<Serializable()> _
Partial Public Class LabelDefinition
    Private _displayName As String
    ''' <summary>
    ''' Label size in inches: GetRenderedLabel multiplies it by the dpi for the bitmap size, and
    ''' printing multiplies it by 100 for a custom paper size.
    ''' </summary>
    Private _width As Double
    Private _height As Double
    ''' <summary>
    ''' Nullable offsets that are only carried through Open, OpenXML and Save; they stay Nothing
    ''' when the layout file has no value.
    ''' </summary>
    Private _left As Double?
    Private _top As Double?
    ''' <summary>
    ''' Items drawn for document page 1, and for every page when there are no secondary items.
    ''' </summary>
    Private _primaryItems As ArrayList
    Private _secondaryItems As ArrayList
    ''' <summary>
    ''' Name/value pairs built by LoadFields, with placeholders such as "[DocNumber]" as names;
    ''' DoFieldSubstitute replaces each name in an item's text with its value.
    ''' </summary>
    Private _fields As Collection
    ''' <summary>
    ''' Option values filled once by LoadSettings in the constructor and appended to _fields at the
    ''' end of every LoadFields.
    ''' </summary>
    Private _settingsFields As Collection
    Private _onePerPage As Boolean
    ''' <summary>
    ''' Holds the document's page count until LoadFields reassigns it to the number of entries in
    ''' mPageCollection, which is what PDPrintPage counts against.
    ''' </summary>
    Private _pages As Integer
    ''' <summary>
    ''' Document page currently being rendered; DoFieldSubstitute uses it for "[CurrentPage]" and
    ''' "[CurrentRecordedPage]".
    ''' </summary>
    Private _currentPage As Integer
    ''' <summary>
    ''' Lets GetRenderedLabel skip reloading fields; it is cleared by Open, OpenXML and by
    ''' LoadFields when the document has no pages.
    ''' </summary>
    Private _fieldsLoaded As Boolean
    Private _longTimeFormat As Boolean
    Private _filename As String
    Private _skipFirstPage As Boolean


    ''' <summary>
    ''' For binary serialization, data written before this field existed deserializes without it,
    ''' and SetLabelTypeDefault supplies the value.
    ''' </summary>
    <OptionalField(VersionAdded:=2)> _
    Private _labelType As LabelTypeEnum


    ''' <summary>
    ''' When True, RenderToGraphics draws each item's substituted Value; when False, it draws the
    ''' raw Text with its placeholders.
    ''' </summary>
    <NonSerialized()> _
    Private mIsPrinting As Boolean


    ''' <summary>
    ''' Numeric book page from the query; 0 leaves "[CurrentRecordedPage]" blank.
    ''' </summary>
    <NonSerialized()> _
    Private mRecordedPage As Integer
    <NonSerialized()> _
    Private mCurrentRecordedPage As Integer

    ''' <summary>
    ''' One-based list of document page numbers to print, in order; entry n is used for the nth
    ''' printed page.
    ''' </summary>
    <NonSerialized()> _
    Private mPageCollection As Collection
    <NonSerialized()> _
    Private mPageRangeMin As Integer
    <NonSerialized()> _
    Private mPageRangeMax As Integer
    ''' <summary>
    ''' One-based position in mPageCollection of the page the next PrintPage event renders.
    ''' </summary>
    <NonSerialized()> _
    Private mPageIndex As Integer
    ''' <summary>
    ''' When True, LoadFields keeps only pages from mPageRangeMin to mPageRangeMax instead of all
    ''' pages.
    ''' </summary>
    <NonSerialized()> _
    Private mPageRange As Boolean
    ''' <summary>
    ''' Runs before the stored fields are assigned, so a stream carrying _labelType overrides this
    ''' default and a stream without it leaves DocumentLabel.
    ''' </summary>
    <OnDeserializing()> _
    Private Sub SetLabelTypeDefault(ByVal sc As StreamingContext)
        _labelType = LabelTypeEnum.DocumentLabel
    End Sub
    ''' <summary>
    ''' XmlSerializer cannot infer the element type of an ArrayList, so this names LabelItem as the
    ''' type of each array entry; Browsable(False) hides the list from property grids.
    ''' </summary>
    <XmlArrayItemAttribute(GetType(LabelItem)), _
     System.ComponentModel.Browsable(False)> _
    Public Property PrimaryItems() As ArrayList
        Get
            Return _primaryItems
        End Get
        Set(ByVal Value As ArrayList)
            _primaryItems = Value
        End Set
    End Property

    <XmlArrayItemAttribute(GetType(LabelItem)), _
    System.ComponentModel.Browsable(False)> _
  Public Property SecondaryItems() As ArrayList
        Get
            Return _secondaryItems
        End Get
        Set(ByVal Value As ArrayList)
            _secondaryItems = Value
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return _displayName
        End Get
        Set(ByVal Value As String)
            _displayName = Value
        End Set
    End Property

    Public Property Width() As Double
        Get
            Return _width
        End Get
        Set(ByVal Value As Double)
            _width = Value
        End Set
    End Property

    Public Property Height() As Double
        Get
            Return _height
        End Get
        Set(ByVal Value As Double)
            _height = Value
        End Set
    End Property

    Public Property Left() As Nullable(Of Double)
        Get
            Return _left
        End Get
        Set(ByVal Value As Nullable(Of Double))
            _left = Value
        End Set
    End Property

    Public Property Top() As Nullable(Of Double)
        Get
            Return _top
        End Get
        Set(ByVal Value As Nullable(Of Double))
            _top = Value
        End Set
    End Property

    Public Property OnePerPage() As Boolean
        Get
            Return _onePerPage
        End Get
        Set(ByVal value As Boolean)
            _onePerPage = value
        End Set
    End Property

    Public Property LabelType() As LabelTypeEnum
        Get
            Return _labelType
        End Get
        Set(ByVal Value As LabelTypeEnum)
            _labelType = Value
        End Set
    End Property

    ''' <summary>
    ''' Set only by Open; GetBasePath uses it to find image files beside the layout.
    ''' </summary>
    Public ReadOnly Property Filename() As String
        Get
            Return _filename
        End Get
    End Property


    Public Property SkipFirstPage() As Boolean
        Get
            Return _skipFirstPage
        End Get
        Set(ByVal value As Boolean)
            _skipFirstPage = value
        End Set
    End Property

    Public Property CurrentPage() As Integer
        Get
            Return _currentPage
        End Get
        Set(ByVal Value As Integer)
            _currentPage = Value
        End Set
    End Property

#Region "Methods"

    ''' <summary>
    ''' Loads the layout file named by the contract, then lets the contract's printer type override
    ''' the label type read from the file.
    ''' </summary>
    Public Function Open(ByVal labelContract As LabelContract) As Boolean
        If Not Open(labelContract.AbsoluteFilePath) Then Return False

        ' A printer type other than these three keeps the label type stored in the file.
        If labelContract.PrinterType = LabelPrinterType.Primary Then
            Me._labelType = LabelTypeEnum.DocumentLabel
        ElseIf labelContract.PrinterType = LabelPrinterType.Secondary Then
            Me._labelType = LabelTypeEnum.DocumentLabelSecondary
        ElseIf labelContract.PrinterType = LabelPrinterType.Return Then
            Me._labelType = LabelTypeEnum.ReturnLabel
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns True on success; on any error it shows a message box and returns False, because Exit
    ''' Function leaves the Boolean result at its default.
    ''' </summary>
    Public Function Open(ByVal Filename As String) As Boolean
        ' Deserializes into a separate instance of the runtime type and then copies its values,
        ' because XmlSerializer cannot fill an existing object; that instance runs the
        ' constructor, including LoadSettings.
        Dim reader As XmlSerializer = New XmlSerializer([GetType])
        Dim file As IO.FileStream = Nothing
        Dim xObj As LabelDefinition
        Try
            file = New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
            ' Closing right after deserializing releases the file before the copying below, which
            ' cannot touch it.
            xObj = CType(reader.Deserialize(file), LabelDefinition)
            file.Close()
            _displayName = xObj.DisplayName
            _height = xObj.Height
            _width = xObj.Width
            ' The item lists are taken over from the temporary instance rather than copied item by
            ' item.
            _primaryItems = xObj.PrimaryItems
            _secondaryItems = xObj.SecondaryItems
            _onePerPage = xObj.OnePerPage
            _skipFirstPage = xObj.SkipFirstPage
            _labelType = xObj.LabelType
            _left = xObj.Left
            _top = xObj.Top
            ' Clearing the range flag and _fieldsLoaded makes the next render reload fields and
            ' rebuild the full page list for the new layout.
            mPageRange = False
            _filename = Filename
            _fieldsLoaded = False
            Return True
        Catch ex As Exception
            If file IsNot Nothing Then file.Close()
            Dim msg As String = String.Format("An error occurred while trying to retrieve a Label file. Label file name: {0}", Filename)
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Same copying as Open, but from an in-memory document; it has no error handling, so a bad
    ''' document throws to the caller, and unlike Open it also copies IsRelatingReference.
    ''' </summary>
    Public Sub OpenXML(ByVal labelXML As  _
         XDocument)
        Dim reader As XmlSerializer = New  _
           XmlSerializer([GetType])
        ' Deserializing starts at the root element's reader, so content outside the root is not
        ' read.
        Dim xObj As LabelDefinition = CType(reader.Deserialize(labelXML.Root.CreateReader()), _
                        LabelDefinition)
        _displayName = xObj.DisplayName
        _height = xObj.Height
        _width = xObj.Width
        _primaryItems = xObj.PrimaryItems
        _secondaryItems = xObj.SecondaryItems
        _onePerPage = xObj.OnePerPage
        _skipFirstPage = xObj.SkipFirstPage
        _labelType = xObj.LabelType
        _left = xObj.Left
        _top = xObj.Top
        IsRelatingReference = xObj.IsRelatingReference
        mPageRange = False
        _filename = Filename
        _fieldsLoaded = False
    End Sub

    Public Overridable Function Save(ByVal Filename As String) As Boolean
        ' FileMode.Create truncates an existing file, so its old layout is lost even if
        ' serialization then fails.
        Dim writer As System.IO.Stream = System.IO.File.Open(Filename, FileMode.Create)
        Dim ser As XmlSerializer = New XmlSerializer([GetType])
        Dim xmlns As New XmlSerializerNamespaces
        ' An empty prefix and namespace keep the default xsi and xsd declarations off the root
        ' element.
        xmlns.Add("", "")

        Try
            ser.Serialize(writer, Me, xmlns)
            writer.Flush()
        Finally
            writer.Close()
            writer.Dispose()
        End Try
        ' Reached only when Serialize did not throw; a serialization exception propagates after
        ' the stream is closed.
        Return True
    End Function

    ''' <summary>
    ''' Draws every item of the chosen layout using the supplied size for each item's rectangle
    ''' instead of the item's own width and height; it always draws the substituted Value.
    ''' </summary>
    Public Sub RenderToGraphics(ByRef g As Drawing.Graphics, ByVal Page As Integer, ByVal imageSize As Size)
        Dim textBrush As SolidBrush
        Dim mItems As ArrayList

        If Page = 1 Then
            mItems = Me.PrimaryItems
        Else
            mItems = Me.SecondaryItems
        End If

        For Each item As LabelItem In mItems
            Dim iStyle As FontStyle = Nothing
            Dim theFont As Font
            Dim drawingRect As New Rectangle
            Dim sf As StringFormat
            Dim p As Pen
            ' FontStyle.Bold and Italic are distinct flag bits, so adding them gives the same
            ' combined style as Or.
            If item.FontBold Then iStyle += FontStyle.Bold
            If item.FontItalic Then iStyle += FontStyle.Italic
            Select Case item.ItemType
                Case LabelItem.LabelItemType.Text
                    textBrush = New SolidBrush(item.FontColor)

                    theFont = New Font(item.FontFace,
                                       item.FontSize,
                                       iStyle, GraphicsUnit.Point)
                    ' Item positions are in inches; multiplying by the graphics DPI gives pixels,
                    ' e.g. Left 0.5 at 300 dpi gives x = 150.
                    drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), imageSize.Width, imageSize.Height)

                    sf = New StringFormat()
                    sf.Alignment = item.Alignment
                    g.DrawString(item.Value, theFont, textBrush, drawingRect, sf)
                Case LabelItem.LabelItemType.Box
                    p = New Pen(Color.Black, 2)
                    drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), imageSize.Width, imageSize.Height)
                    g.DrawRectangle(p, drawingRect)
                Case LabelItem.LabelItemType.Image

                    If Not String.IsNullOrEmpty(item.ImageFile) Then
                        Dim basePath As String
                        basePath = GetBasePath()
                        Dim bmpFilename As String = basePath & "\" & item.ImageFile
                        If IO.File.Exists(bmpFilename) Then
                            Dim bmp As Bitmap
                            bmp = New Bitmap(bmpFilename)
                            drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), imageSize.Width, imageSize.Height)
                            g.DrawImage(bmp, drawingRect)
                            bmp.Dispose()
                        End If
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Draws a fixed "Reference:Value" sample in 6-point Verdana, centred in a box 1 inch wide and
    ''' 0.25 inch high, whatever page is passed.
    ''' </summary>
    Public Sub RenderRelatedPreview(ByRef g As Drawing.Graphics, ByVal Page As Integer)
        Dim textBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim iStyle As FontStyle = Nothing
        Dim theFont As Font
        Dim drawingRect As New Rectangle
        Dim sf As StringFormat

        iStyle = Nothing
        theFont = New Font("Verdana", 6,
                           iStyle, GraphicsUnit.Point)
        ' Offsets of 0.03 and 0.065 inch converted to pixels, e.g. at 300 dpi the box starts at
        ' about (9, 19) and is 300 by 75 pixels.
        drawingRect = New Rectangle((0.03 * g.DpiX), (0.065 * g.DpiY), 1 * g.DpiX, 0.25 * g.DpiY)
        sf = New StringFormat()
        iStyle += FontStyle.Italic
        sf.Alignment = StringAlignment.Center
        g.DrawString("Reference:Value", theFont, textBrush, drawingRect, sf)
    End Sub
    ''' <summary>
    ''' Main renderer used for printing and GetRenderedLabel: page 1 selects primary items and any
    ''' other number selects secondary items; each item is scaled from inches to device pixels.
    ''' </summary>
    Public Overridable Sub RenderToGraphics(ByRef g As Drawing.Graphics, ByVal Page As Integer)
        Dim textBrush As SolidBrush
        Dim mItems As ArrayList

        If Page = 1 Then
            mItems = Me.PrimaryItems
        Else
            mItems = Me.SecondaryItems
        End If

        For Each item As LabelItem In mItems
            Dim iStyle As FontStyle = Nothing
            Dim theFont As Font
            Dim drawingRect As New Rectangle
            Dim sf As StringFormat
            Dim p As Pen
            If item.FontBold Then iStyle += FontStyle.Bold
            If item.FontItalic Then iStyle += FontStyle.Italic
            Select Case item.ItemType
                Case LabelItem.LabelItemType.Text
                    textBrush = New SolidBrush(item.FontColor)

                    theFont = New Font(item.FontFace,
                                       item.FontSize,
                                       iStyle, GraphicsUnit.Point)
                    ' Width and height are also in inches, e.g. a 2 by 0.25 inch item at 300 dpi
                    ' is 600 by 75 pixels.
                    drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), item.Width * g.DpiX, item.Height * g.DpiY)

                    sf = New StringFormat()
                    sf.Alignment = item.Alignment
                    ' While printing, the text with placeholders filled in is drawn; otherwise the
                    ' template Text is shown as typed.
                    If mIsPrinting Then
                        g.DrawString(item.Value, theFont, textBrush, drawingRect, sf)
                    Else
                        g.DrawString(item.Text, theFont, textBrush, drawingRect, sf)
                    End If
                    sf.Dispose()
                    theFont.Dispose()
                    textBrush.Dispose()
                Case LabelItem.LabelItemType.Box
                    p = New Pen(Color.Black, 2)
                    drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), item.Width * g.DpiX, item.Height * g.DpiY)
                    g.DrawRectangle(p, drawingRect)
                    p.Dispose()
                Case LabelItem.LabelItemType.Image

                    If Not String.IsNullOrEmpty(item.ImageFile) Then
                        Dim basePath As String = GetBasePath()

                        Dim bmpFilename As String = basePath & "\" & item.ImageFile
                        If IO.File.Exists(bmpFilename) Then
                            Dim bmp As Bitmap
                            bmp = New Bitmap(bmpFilename)
                            drawingRect = New Rectangle((item.Left * g.DpiX), (item.Top * g.DpiY), item.Width * g.DpiX, item.Height * g.DpiY)
                            g.DrawImage(bmp, drawingRect)
                            bmp.Dispose()
                        End If
                    End If
            End Select
        Next
    End Sub

    Public Sub PrintDocLabels(ByVal DocID As Integer, ByRef messageShown As Boolean, Optional ByVal Preview As Boolean = False, Optional ByVal PageSetup As Boolean = False, Optional ByVal printerDefinition As PrinterDefinition = Nothing)
        ' The upper bound is capped to the document's page count in LoadFields. The range flag
        ' is cleared once the print call returns.
        If (_onePerPage And _skipFirstPage) Then
            ' Starting at 2 leaves out the first document page, e.g. a 3-page document prints
            ' pages 2 and 3, which PDPrintPage draws with the secondary layout.
            mPageRangeMin = 2
            mPageRangeMax = 10000
            mPageRange = True
        End If

        PrintCompleteDocLabels(DocID, messageShown, Preview, PageSetup, printerDefinition)
        mPageRange = False
    End Sub

    ''' <summary>
    ''' Resolves the printer for this label type, applies printer name, tray and optional paper
    ''' size, loads the document's fields and pages, then previews or prints. Returns False only
    ''' when printer settings are missing or invalid; a document with no pages prints nothing but
    ''' still returns True.
    ''' </summary>
    Public Function PrintCompleteDocLabels(ByVal DocID As Integer, ByRef messageShown As Boolean, Optional ByVal Preview As Boolean = False, Optional ByVal PageSetup As Boolean = False, Optional ByVal printerDefinition As PrinterDefinition = Nothing) As Boolean
        Dim printDocument As New PrintDocument
        Dim printer As New PrinterDefinition
        Dim section As String = ""
        ' Each label type reads its own workstation option as the printer settings section.
        Select Case _labelType
            Case LabelTypeEnum.DocumentLabel
                section = AppOptions.GetOptionByWorkstation("doc_label_printer")
            Case LabelTypeEnum.DocumentLabelSecondary
                section = AppOptions.GetOptionByWorkstation("doc_label_printer_secondary")
            Case LabelTypeEnum.ReturnLabel
                section = AppOptions.GetOptionByWorkstation("return_label_printer")
        End Select

        ' An explicit printer definition takes precedence over the workstation option.
        If Not (printerDefinition Is Nothing) Then
            printer = printerDefinition
        Else
            printer.SetValue(section)
        End If

        ' Both printer name and paper source must be present, or nothing is printed.
        If printer Is Nothing OrElse printer.PrinterName Is Nothing OrElse printer.PaperSource Is Nothing OrElse printer.PrinterName = "" OrElse printer.PaperSource = "" Then
            If Not messageShown Then
                MessageBox.Show("Labels could not be printed.  Label printer settings have not been configured for this workstation.", "Missing Printer Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            mIsPrinting = False
            ' Passed back ByRef so a caller printing many documents shows the missing-settings
            ' message only once.
            messageShown = True
            Return False
        End If

        Try
            printDocument.DefaultPageSettings.PrinterSettings.PrinterName = printer.PrinterName
            ' Trays are matched by exact SourceName; if none matches, the printer's default tray
            ' stays in use.
            For Each ps As PaperSource In printDocument.PrinterSettings.PaperSources
                If ps.SourceName = printer.PaperSource Then
                    printDocument.DefaultPageSettings.PaperSource = ps
                    Exit For
                End If
            Next
        Catch excPrinter As Printing.InvalidPrinterException
            Dim msg As String = "The current printer settings for " & printer.PrinterName & " are invalid.  Please check the printer and try again."
            MessageBox.Show(msg, "Invalid Printer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        If AppOptions.GetOption("send_label_size") = "yes" Then
            ' PaperSize takes hundredths of an inch, e.g. a 4 by 2 inch label gives 400 by 200.
            printDocument.DefaultPageSettings.PaperSize = New PaperSize("Custom", CInt(Me._width * 100), CInt(Me._height * 100))
        End If
        ' Both handlers share this instance's page state, so one label object should drive one
        ' print job at a time.
        AddHandler printDocument.BeginPrint, AddressOf PDBeginPrint
        AddHandler printDocument.PrintPage, AddressOf PDPrintPage

        ' Must run before printing: it builds mPageCollection and _pages, which PDPrintPage reads,
        ' and honours any page range set by the caller.
        Me.LoadFields(DocID)

        If Me._pages > 0 Then
            mIsPrinting = True
            ' Preview renders through the same PrintPage handler, so mIsPrinting must already be
            ' True for substituted values to show.
            If Preview Then
                Dim ppd As New PrintPreviewDialog
                ppd.Document = printDocument
                ppd.ShowDialog()
                ppd.Dispose()
            Else
                If PageSetup Then
                    Dim dlgPrint As New PrintDialog
                    ' The dialog's page range is only a starting value; the pages actually printed
                    ' come from mPageCollection.
                    dlgPrint.PrinterSettings.FromPage = 1
                    dlgPrint.AllowSomePages = True
                    dlgPrint.Document = printDocument
                    If dlgPrint.ShowDialog() = DialogResult.OK Then
                        printDocument.Print()
                    End If
                    dlgPrint.Dispose()
                Else
                    printDocument.Print()
                End If

            End If
        End If

        ' Reset so later non-print renders show template text again.
        mIsPrinting = False
        printDocument.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Prints only document pages FromPage to ToPage, capped at the page count, e.g. 3 to 5 on a
    ''' 4-page document prints pages 3 and 4.
    ''' </summary>
    Public Sub PrintDocLabelsByRange(ByVal DocID As Integer, ByVal FromPage As Integer, ByVal ToPage As Integer, ByRef messageShown As Boolean, Optional ByVal printerDefinition As PrinterDefinition = Nothing)
        mPageRangeMin = FromPage
        mPageRangeMax = ToPage
        mPageRange = True

        If Not (printerDefinition Is Nothing) Then
            PrintCompleteDocLabels(DocID, messageShown, False, False, printerDefinition)
        Else
            PrintCompleteDocLabels(DocID, messageShown)
        End If
        ' Cleared after printing so later calls print all pages again.
        mPageRange = False


    End Sub

    Public Sub PDBeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Each print run, including a preview, starts at the first entry of the page list.
        mPageIndex = 1
    End Sub

    ''' <summary>
    ''' Renders one printed page: maps the print position to a document page, refreshes field values
    ''' for that page, draws the chosen layout and says whether another page follows.
    ''' </summary>
    Public Sub PDPrintPage(ByVal sender As Object, _
                           ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Item coordinates are computed in pixels from the DPI, so the page unit must be pixels to
        ' match.
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        ' mPageCollection holds document page numbers, e.g. with list {2, 3} the first event
        ' renders document page 2.
        Me._currentPage = CInt(mPageCollection(mPageIndex))
        DoFieldSubstitute()

        If _onePerPage Then
            ' The primary layout serves document page 1, and every page when the secondary layout
            ' is empty.
            If _currentPage = 1 Or (SecondaryItems.Count = 0) Then
                Me.RenderToGraphics(e.Graphics, 1)
            Else
                Me.RenderToGraphics(e.Graphics, 2)
            End If

            ' _pages equals the list's length here, so printing stops after its last entry.
            If mPageIndex < _pages Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Else
            ' Without one label per page, only a single label is printed, using the primary
            ' layout.
            Me.RenderToGraphics(e.Graphics, 1)
            e.HasMorePages = False
        End If

        mPageIndex += 1
    End Sub

    ''' <summary>
    ''' Adds county, county seat and clerk values from the options as placeholders, and reads
    ''' whether record times use the long format.
    ''' </summary>
    Private Sub LoadSettings()
        With _settingsFields
            Dim con As New ServerDataDC
            ' Prepares the repository's connection from a new data context before the options are
            ' read.
            Utilities.Repository.CreateConnectionString(con.Connection.ConnectionString)
            .Add(New NameValuePair("[CountyName]", Utilities.Repository.Options.GetValueFromOptions("county_name")))
            .Add(New NameValuePair("[CountySeat]", Utilities.Repository.Options.GetValueFromOptions("county_seat")))
            .Add(New NameValuePair("[ClerkName]", Utilities.Repository.Options.GetValueFromOptions("clerk_name")))


            If Utilities.Repository.Options.GetValueFromOptions("use_long_time_format") = "yes" Then
                _longTimeFormat = True
            End If

        End With
    End Sub
    ''' <summary>
    ''' Public entry that opens a new data context for the field load.
    ''' </summary>
    Public Sub LoadFields(ByVal DocID As Integer)
        Dim con As New ServerDataDC
        LoadFields(DocID, con)
    End Sub
    ''' <summary>
    ''' Fills _fields with every placeholder value for the document and rebuilds the page list. If
    ''' the document has no pages, it warns, empties the list and stops before any fields are set.
    ''' </summary>
    Private Sub LoadFields(ByVal DocID As Integer, ByRef dc As ServerDataDC)
        Dim c As New Collection
        Dim documentFee As Double
        ' The receipt is joined on the document's row itself (not through di.Document, which
        ' needs an APPLY join that SQLite lacks).
        Dim docFees = From di In dc.DocInstruments
                      Join d In dc.Documents On d.DocID Equals di.DocID
                      Group Join r In dc.Receipts On d.ReceiptID Equals r.ReceiptID
                      Into g = Group
                      From r In g.DefaultIfEmpty
                      Where di.DocID = DocID And di.IsPrimary
                      Select New With {.DocNumber = di.Document.DocNumber, _
                                       .RecordDateTime = di.Document.RecordDateTime, _
                                       .Pages = di.Document.Pages, _
                                       .FileNumber = di.Document.FileNumber, _
                                       .ReturnTo = di.Document.ReturnTo, _
                                       .ReturnAdd1 = di.Document.ReturnAdd1, _
                                       .ReturnAdd2 = di.Document.ReturnAdd2, _
                                       .ReturnCity = di.Document.ReturnCity, _
                                       .ReturnState = di.Document.ReturnState, _
                                       .ReturnZip = di.Document.ReturnZip, _
                                       .Consideration = di.Document.Consideration, _
                                       .MortgageAmount = di.Document.MortgageAmount, _
                                       .InstName = di.Instrument.Name, _
                                       .InstCode = di.Instrument.Code, _
                                       .ReceiptNumber = r.ReceiptNumber, _
                                       .CustomerName = r.CustomerName, _
                                       .CustomerAdd1 = r.CustomerAdd1, _
                                       .CustomerAdd2 = r.CustomerAdd2, _
                                       .CustomerCity = r.CustomerCity, _
                                       .CustomerState = r.CustomerState, _
                                       .CustomerZip = r.CustomerZip, _
                                       .ReceiptReturnName = r.ReturnName, _
                                       .ReceiptReturnAdd1 = r.ReturnAdd1, _
                                       .ReceiptReturnAdd2 = r.ReturnAdd2, _
                                       .ReceiptReturnCity = r.ReturnCity, _
                                       .ReceiptReturnState = r.ReturnState, _
                                       .ReceiptReturnZip = r.ReturnZip, _
                                       .Book = di.Book, .Page = di.Page, _
                                       .VolCert = di.VolCert, .BookType = di.Instrument.BookType.TypeName, _
                                       .DeptName = di.Document.Department.DeptName, _
                                       .DeptCode = di.Document.Department.DeptCode}

        ' Only the first matching row is used; with no row, the document placeholders are never
        ' added.
        If docFees.Any Then
            With docFees.FirstOrDefault
                ' The early exit empties the page collection and marks fields as not loaded, so
                ' nothing from an earlier document is printed.
                If .Pages Is Nothing OrElse .Pages = 0 Then
                    MessageBox.Show("Document #" & .DocNumber & " does not have any pages to print.", "Nothing to Print", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me._pages = 0
                    mPageCollection = New Collection
                    _fieldsLoaded = False
                    Exit Sub
                End If

                ' Val reads a leading number from the page text; text with no leading number gives
                ' 0.
                mRecordedPage = CInt(Val(.Page))
                c.Add(New NameValuePair("[DocNumber]", .DocNumber))
                c.Add(New NameValuePair("[Instrument]", .InstName))
                c.Add(New NameValuePair("[InstCode]", .InstCode))
                c.Add(New NameValuePair("[RecDate]", .RecordDateTime.Value.ToShortDateString))
                c.Add(New NameValuePair("[RecDate.Long]", .RecordDateTime.Value.ToString("MMMM d, yyyy")))
                ' _longTimeFormat comes from the option read in LoadSettings.
                If Me._longTimeFormat Then
                    c.Add(New NameValuePair("[RecTime]", Format(.RecordDateTime, "Long Time")))
                Else
                    c.Add(New NameValuePair("[RecTime]", Format(.RecordDateTime, "Short Time")))
                End If
                c.Add(New NameValuePair("[RecordBook]", .Book))
                c.Add(New NameValuePair("[RecordPage]", .Page))
                c.Add(New NameValuePair("[RecordVolCert]", .VolCert))
                c.Add(New NameValuePair("[BookType]", .BookType))
                ' Last recorded page is first page plus page count minus one, e.g. page "120" with
                ' 3 pages gives 122.
                c.Add(New NameValuePair("[LastRecordPage]", Val(.Page) + (Val(.Pages) - 1)))
                c.Add(New NameValuePair("[PageCount]", Val(.Pages)))
                c.Add(New NameValuePair("[Department]", .DeptName))
                c.Add(New NameValuePair("[DeptCode]", .DeptCode))
                c.Add(New NameValuePair("[FileNo]", .FileNumber))
                c.Add(New NameValuePair("[ReturnTo]", .ReturnTo))
                c.Add(New NameValuePair("[ReturnAdd1]", .ReturnAdd1))
                c.Add(New NameValuePair("[ReturnAdd2]", .ReturnAdd2))
                c.Add(New NameValuePair("[ReturnCity]", .ReturnCity))
                c.Add(New NameValuePair("[ReturnState]", .ReturnState))
                c.Add(New NameValuePair("[ReturnZip]", .ReturnZip))
                c.Add(New NameValuePair("[ReceiptNumber]", .ReceiptNumber))
                c.Add(New NameValuePair("[CustomerName]", .CustomerName))
                c.Add(New NameValuePair("[CustomerAdd1]", .CustomerAdd1))
                c.Add(New NameValuePair("[CustomerAdd2]", .CustomerAdd2))
                c.Add(New NameValuePair("[CustomerCity]", .CustomerCity))
                c.Add(New NameValuePair("[CustomerState]", .CustomerState))
                c.Add(New NameValuePair("[CustomerZip]", .CustomerZip))
                c.Add(New NameValuePair("[ReceiptReturnName]", .ReceiptReturnName))
                c.Add(New NameValuePair("[ReceiptReturnAdd1]", .ReceiptReturnAdd1))
                c.Add(New NameValuePair("[ReceiptReturnAdd2]", .ReceiptReturnAdd2))
                c.Add(New NameValuePair("[ReceiptReturnCity]", .ReceiptReturnCity))
                c.Add(New NameValuePair("[ReceiptReturnState]", .ReceiptReturnState))
                c.Add(New NameValuePair("[ReceiptReturnZip]", .ReceiptReturnZip))
                ' Amounts are written with two decimals, e.g. 1500 becomes "1500.00".
                c.Add(New NameValuePair("[Consideration]", Format(.Consideration, "0.00")))
                c.Add(New NameValuePair("[MortgageAmount]", Format(.MortgageAmount, "0.00")))

                ' The page count is kept so the page list below can be built from it.
                Me._pages = .Pages

            End With
        End If

        'Add default missing items
        c.Add(New NameValuePair("[ePackageReceivedDate]", ""))
        ' These placeholders always exist, so templates using them print blank instead of the raw
        ' name.
        c.Add(New NameValuePair("[ePackageReceivedTime]", ""))

        Dim sUserName As String = ""
        Dim sNameInitials As String = ""

        ' Looks up the user recorded as the document's creator; without one, both user
        ' placeholders stay blank.
        Dim usernames = From user In dc.Users
                        Join doc In dc.Documents On user.UserID Equals doc.CreatorID
                        Where doc.DocID = DocID
                        Select New With {.UserName = user.UserName,
                                         .FullName = user.FullName}

        If usernames.Any Then
            sUserName = usernames.FirstOrDefault.UserName
            sNameInitials = usernames.FirstOrDefault.FullName
        End If


        ' Initials are derived from the full name, not the login name.
        sNameInitials = modMain.GetInitials(sNameInitials)
        c.Add(New NameValuePair("[UserName]", sUserName))
        c.Add(New NameValuePair("[UserInitials]", sNameInitials))

        ' Total of the document's non-voided charges, shown as a positive amount.
        documentFee = GetDocFees(DocID, dc)

        c.Add(New NameValuePair("[DocFees]", Format(documentFee, "0.00") + ""))
        c.Add(New NameValuePair("[Today]", Today.Date.ToShortDateString + ""))

        ' Fee and fee-input placeholders are appended after the document fields, so
        ' DoFieldSubstitute replaces them in that order.
        c = AddLabelFees(c, DocID, dc)
        c = AddReceiptInputFees(c, DocID, dc)

        _fields = c


        ' Settings fields are appended last, after each rebuild of _fields.
        For Each [item] As Object In _settingsFields
            _fields.Add([item])
        Next

        ' The page list is rebuilt each load, so a range only takes effect when set before this
        ' call.
        mPageCollection = New Collection

        ' Pages beyond the document's count are skipped, e.g. range 2 to 10000 on 3 pages keeps
        ' {2, 3}.
        If mPageRange Then
            For l As Integer = mPageRangeMin To mPageRangeMax
                If l <= Me._pages Then
                    mPageCollection.Add(l)
                End If
            Next
        Else
            For l As Integer = 1 To Me._pages
                mPageCollection.Add(l)
            Next
        End If
        ' From here _pages is the number of labels to print, not the document's page count.
        Me._pages = mPageCollection.Count

        _fieldsLoaded = True
    End Sub
    ''' <summary>
    ''' Overwrites the value of each existing field whose name matches exactly; names not already
    ''' present are ignored, and with repeated names the last entry in the list wins.
    ''' </summary>
    Public Sub AddReplacementFields(ByRef addedFields As List(Of NameValuePair))

        ' Nothing is done until LoadFields has created the field collection.
        If _fields Is Nothing Then
        Else
            If addedFields Is Nothing Then
                Exit Sub
            End If

            For Each addedField As NameValuePair In addedFields

                For Each collectionFields As NameValuePair In _fields
                    If collectionFields.Name = addedField.Name Then
                        collectionFields.Value = addedField.Value
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Overload that opens its own data context.
    ''' </summary>
    Public Function AddLabelFees(ByVal col As Collection, ByVal DocID As Integer) As Collection
        Dim dc As New ServerDataDC
        Return AddLabelFees(col, DocID, dc)
    End Function

    ''' <summary>
    ''' Each fee item with a label code is published with the document's charges for it, e.g. code
    ''' REC charged 10 and 5 gives "[fee:REC]" = "15.00"; a fee not charged gives "0.00".
    ''' </summary>
    Public Function AddLabelFees(ByVal col As Collection, ByVal DocID As Integer, ByVal dc As ServerDataDC) As Collection
        ' Charges are fetched once and then summed per fee item in memory.
        Dim charges = _DocCharges(DocID, dc)
        ' Only fee items with a non-empty label code get a placeholder.
        For Each fee In (From f In dc.FeeItems Where f.LabelCode IsNot Nothing And f.LabelCode <> "" Select f.FeeItemID, f.LabelCode).ToList
            Dim feeItemId As Integer = fee.FeeItemID
            ' Charges are stored negative, so negating the sum gives a positive amount; a missing
            ' amount counts as 0.
            Dim amount As Decimal = charges.Where(Function(c) c.FeeItemID = feeItemId).Sum(Function(c) -c.Amount.GetValueOrDefault())
            ' Brackets are stripped from the code, so a code stored as "[REC]" still gives
            ' "[fee:REC]".
            col.Add(New NameValuePair("[fee:" & Replace(Replace(fee.LabelCode, "[", ""), "]", "") & "]", Format(amount, "0.00")))
        Next
        Return col
    End Function

    ''' <summary>The document's charges (stored negative), voided ones and those of voided receipts left out.</summary>
    Private Function GetDocFees(ByVal DocID As Integer, ByVal dc As ServerDataDC) As Double
        ' Charges of -10 and -5 give 15.
        Return _DocCharges(DocID, dc).Sum(Function(t) -CDbl(t.Amount.GetValueOrDefault()))
    End Function

    ''' <summary>
    ''' Returns the document's charge transactions without voided ones or those on voided receipts;
    ''' a missing void flag counts as not voided.
    ''' </summary>
    Private Function _DocCharges(ByVal DocID As Integer, ByVal dc As ServerDataDC) As List(Of Transaction)
        ' The document and payment-type filter runs in the query; the void filters run in memory
        ' after the first ToList.
        Return (From t In dc.Transactions Where t.DocumentID = DocID And t.PaymentType = "Charge").ToList _
            .Where(Function(t) Not t.Void.GetValueOrDefault() And Not t.ReceiptVoid.GetValueOrDefault()).ToList
    End Function

    ''' <summary>
    ''' Overload that opens its own data context.
    ''' </summary>
    Public Function AddReceiptInputFees(ByVal col As Collection, ByVal DocID As Integer) As Collection
        Dim dc As New ServerDataDC
        Return AddReceiptInputFees(col, DocID, dc)
    End Function
    ''' <summary>
    ''' Adds two placeholders per fee input, "input: CODE" and "[feeinput:CODE]", both holding the
    ''' value entered on the document's receipt items, or blank when none was entered.
    ''' </summary>
    Public Function AddReceiptInputFees(ByVal col As Collection, ByVal DocID As Integer, ByVal dc As ServerDataDC) As Collection
        ' Every fee input starts with a blank value, so all placeholders exist even for documents
        ' without receipt inputs.
        Dim feeInputs = (From f In dc.FeeInputs
                         Select New With {.iFeeCode = f.Code,
                                          .iFeeInputID = f.FeeInputID,
                                          .iValue = ""}).ToList
        Dim receiptInputs = From ri In dc.ReceiptInputs
                            Where ri.ReceiptItem.DocID = DocID
                            Select New With {.FeeInputID = ri.FeeInputID, .Value = ri.Value}

        ' VB anonymous type properties without Key are writable, so values are set in place; if
        ' several receipt inputs share a fee input, the last one read wins.
        For Each r In receiptInputs
            For Each f In feeInputs
                If f.iFeeInputID = r.FeeInputID Then
                    f.iValue = r.Value
                    Exit For
                End If
            Next
        Next

        For Each f In feeInputs
            Dim ResultValue As String = f.iValue
            Dim Result As String = "input: " & f.iFeeCode & ""

            col.Add(New NameValuePair(Result, ResultValue))
            Dim feeCode As String = f.iFeeCode
            feeCode = Replace(Replace(feeCode, "[", ""), "]", "")
            ' Brackets are removed from the code, so "[X]" yields "[feeinput:X]".
            Result = "[feeinput:" & feeCode & "]"
            col.Add(New NameValuePair(Result, ResultValue))
        Next

        Return col
    End Function

    ''' <summary>
    ''' Writes each item's Value from its Text for the current page: page tokens first, then calc()
    ''' expressions, then field values, and num{} formatting last, so num{} sees numbers that are
    ''' already substituted. Text stays unchanged, so this can run again for every page.
    ''' </summary>
    Public Sub DoFieldSubstitute()
        ' Recorded page of the current label, e.g. first recorded page 120 and current page 3 give
        ' 122; blank when no recorded page is known.
        Dim recordedPage As String = IIf(mRecordedPage > 0, mRecordedPage + (_currentPage - 1), "")
        Dim newText As String

        For Each li As LabelItem In Me.PrimaryItems
            ' Turns ">[" into "[" so a placeholder written after ">" is still recognised by name.
            newText = li.Text.Replace(">[", "[")
            newText = Replace(newText, "[CurrentPage]", CurrentPage, , , CompareMethod.Text)
            newText = Replace(newText, "[CurrentRecordedPage]", recordedPage, , , CompareMethod.Text)

            ' Calculations run before general substitution because they substitute fields inside
            ' the expression themselves.
            newText = ReplaceCalculatedFields(newText)

            ' Replacement ignores case and follows collection order, so document fields are
            ' applied before fees, fee inputs and settings.
            For Each field As Object In Me._fields

                newText = Replace(newText, CType(field, NameValuePair).Name, CType(field, NameValuePair).Value, , , CompareMethod.Text)

            Next
            newText = FormatFields(newText)
            li.Value = newText

        Next

        ' The secondary items get the same steps.
        For Each li As LabelItem In Me.SecondaryItems
            newText = li.Text.Replace(">[", "[")
            newText = Replace(newText, "[CurrentPage]", CurrentPage, , , CompareMethod.Text)
            newText = Replace(newText, "[CurrentRecordedPage]", recordedPage, , , CompareMethod.Text)

            newText = ReplaceCalculatedFields(newText)

            For Each field As NameValuePair In Me._fields
                newText = Replace(newText, field.Name, field.Value, , , CompareMethod.Text)
            Next
            newText = FormatFields(newText)
            li.Value = newText
        Next

    End Sub

    ''' <summary>
    ''' Evaluates a calc(...) expression after substituting field values into it and writes the
    ''' result with two decimals, e.g. "calc([fee:A]+[fee:B])" with 10.00 and 5.00 becomes "15.00".
    ''' </summary>
    Public Function ReplaceCalculatedFields(ByVal ItemText As String) As String
        ' The greedy pattern runs from the first "calc(" to the last ")" in the text, so each text
        ' yields at most one match.
        Dim calcRE As New System.Text.RegularExpressions.Regex("calc\(.+\)")
        Dim calculator As New ExpEval.mcCalc
        ' Empty text is returned before matching.
        If ItemText = "" Then Return ItemText
        For Each match As System.Text.RegularExpressions.Match In calcRE.Matches(ItemText)
            Dim equation As String = match.Value
            equation = equation.Replace("calc(", "")
            ' Drops the closing parenthesis after "calc(" has been removed.
            equation = equation.Substring(0, equation.Length - 1)
            For Each field As NameValuePair In Me._fields
                equation = Replace(equation, field.Name, field.Value, , , CompareMethod.Text)
            Next
            ' Every field is substituted into the expression first, so it should contain only
            ' numbers and operators.
            Dim result As Double = calculator.evaluate(equation)
            Dim valuestring As String = result.ToString
            ' Val followed by Format gives two decimals, e.g. 15 becomes "15.00".
            valuestring = Format(Val(valuestring), "0.00")
            ItemText = ItemText.Replace(match.Value, valuestring)
        Next
        Return ItemText
    End Function
    ''' <summary>
    ''' Replaces each num{...} with the number it contains, formatted with thousands separators and
    ''' two decimals, e.g. "num{1234.5}" becomes "1,234.50"; Nothing gives an empty string.
    ''' </summary>
    Public Function FormatFields(ByVal ItemText As String) As String
        ' The lazy pattern matches each num{...} separately, even when several are on one line.
        Dim numRE As New System.Text.RegularExpressions.Regex("num\{.*?\}")
        If ItemText Is Nothing Then Return ""
        For Each match As System.Text.RegularExpressions.Match In numRE.Matches(ItemText)
            Dim numFormat As String = match.Value
            numFormat = numFormat.Replace("num{", "")
            numFormat = numFormat.Substring(0, numFormat.Length - 1)
            ' Val reads only a leading plain number, so "num{1,234}" formats as "1.00" and
            ' non-numeric content as "0.00".
            numFormat = Format(Val(numFormat), "#,##0.00")
            ItemText = ItemText.Replace(match.Value, numFormat)
        Next
        Return ItemText
    End Function
#End Region

    ''' <summary>
    ''' Creates empty item lists and collections so a new layout can be edited or deserialized into.
    ''' </summary>
    Public Sub New()
        _primaryItems = New ArrayList
        _secondaryItems = New ArrayList
        _fields = New Collection
        _settingsFields = New Collection
        _fieldsLoaded = False
        _longTimeFormat = False
        mPageCollection = New Collection
        mIsPrinting = False
        ' Reads the option-based fields on every construction, including the temporary instances
        ' that Open and OpenXML deserialize.
        Me.LoadSettings()
    End Sub

    ''' <summary>
    ''' Renders one label to a transparent bitmap at the given dpi, loading fields only if they are
    ''' not loaded yet and applying any forced replacements first. The caller owns the returned
    ''' bitmap.
    ''' </summary>
    Public Function GetRenderedLabel(ByVal docID As Integer, ByVal page As Integer, ByVal dpi As Integer, ByVal dc As ServerDataDC, Optional ByVal forceReplacements As List(Of NameValuePair) = Nothing) As Bitmap
        Dim bmp As Bitmap
        ' Size comes from the label's inches, e.g. 2 by 1 inch at 300 dpi gives 600 by 300 pixels.
        bmp = New Bitmap(CInt(Me.Width * dpi), CInt(Me.Height * dpi), Imaging.PixelFormat.Format32bppArgb)


        bmp.SetResolution(dpi, dpi)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)

            ' Fields load only once per opened layout, so later calls for a different docID reuse
            ' the earlier document's values until Open runs again.
            If Not Me._fieldsLoaded Then
                Me.LoadFields(docID, dc)
            End If

            ' Applied after loading so forced values overwrite the loaded ones.
            Me.AddReplacementFields(forceReplacements)

            ' page is a position in the page list, not a document page, e.g. with list {2, 3} page
            ' 1 renders document page 2.
            _currentPage = CInt(mPageCollection(page))
            DoFieldSubstitute()
            ' Makes RenderToGraphics draw the substituted values, as printing does.
            mIsPrinting = True
            ' Same layout choice as PDPrintPage, applied without checking OnePerPage.
            If _currentPage = 1 Or (SecondaryItems.Count = 0) Then
                Me.RenderToGraphics(g, 1)
            Else
                Me.RenderToGraphics(g, 2)
            End If

            mIsPrinting = False
        End Using

        Return bmp

    End Function

    ''' <summary>
    ''' Image file names in items are relative to this folder.
    ''' </summary>
    Private Function GetBasePath() As String
        If Not String.IsNullOrEmpty(_filename) Then
            ' A layout opened from a file looks for its images beside that file.
            Return IO.Path.GetDirectoryName(_filename)
        Else
            Dim basePath As String
            ' Otherwise the program's label resource folder is used.
            basePath = Utilities.Repository.Paths.DocurProResourcePath
            Return basePath & Utilities.Keys.Resources.LabelsSubPath
        End If
    End Function

    ''' <summary>
    ''' Copied by OpenXML and written by Save.
    ''' </summary>
    Public Property IsRelatingReference As Boolean
End Class
End Namespace
