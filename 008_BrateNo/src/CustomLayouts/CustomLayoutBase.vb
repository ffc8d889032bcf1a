' Defines an abstract printable layout: text items placed in hundredths of an inch, optional
' subsections whose items repeat once per data row, and an optional background bitmap, all kept in
' an XML file. Open fills the item and section lists from that XML, and Save writes them back
' under the same element and attribute names. Both Render overloads sort the subsections by Top
' and draw each section's rows one under another while summing their heights. They then draw the
' top-level items, pushed down by the sections above them. Text comes from the DataBinding event,
' which a handler must answer with a table for each section name and for the empty name. Print and
' CreatePrintDocument send the same drawing to a printer, a preview window or an Atalasoft PDF
' stream.
Imports System.ComponentModel
Imports System.Xml
Imports System.Drawing.Printing
Imports Atalasoft
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec

Namespace BrateNo.CustomLayouts
    ''' <summary>
    ''' Derived classes supply the four MustOverride properties. Loading, saving and drawing are
    ''' done here, and Open, Print and CreatePrintDocument can be overridden.
    ''' </summary>
    Public MustInherit Class CustomLayoutBase
        ''' <summary>
        ''' Each Render replaces this list with a copy sorted by Top, so after the first render it
        ''' holds the sections in drawing order.
        ''' </summary>
        Dim _subSections As New List(Of CustomLayoutSubSection)
        ''' <summary>
        ''' Items outside any section; they are drawn once, using the first row of the table bound
        ''' to the empty section name.
        ''' </summary>
        Dim _layoutItems As New List(Of CustomLayoutItem)
        Dim _DisplayName As String
        ''' <summary>
        ''' Page width in hundredths of an inch, the unit PaperSize uses. CreatePrintDocument
        ''' doubles it for a 200 dpi bitmap, so 400 gives 800 pixels, four inches.
        ''' </summary>
        Dim _Width As Decimal
        Dim _Height As Decimal
        ''' <summary>
        ''' Margins are not handed to the printer. Render converts them to device pixels and adds
        ''' them to the background, every top-level item and every section row.
        ''' </summary>
        Dim _LeftMargin As Decimal
        Dim _TopMargin As Decimal
        ''' <summary>
        ''' Drawn at the margin origin beneath all text; Save re-encodes it as PNG.
        ''' </summary>
        Dim _Background As Bitmap
        Dim _documentName As String

        Public MustOverride ReadOnly Property FileExtension() As String
        Public MustOverride ReadOnly Property LayoutTypeName() As String
        Public MustOverride ReadOnly Property ResourceDirectoryName As String

        ''' <summary>True if this layout type supports printing and preview; otherwise, false.</summary>
        Public MustOverride ReadOnly Property CanPrintAndPreview As Boolean

        ''' <summary>
        ''' Raised with a section name, or "" for the top-level items, and the handler sets data
        ''' ByRef. Rendering enumerates the table, and the top-level pass takes its first row, so
        ''' every call needs a table, and the top-level one needs at least one row.
        ''' </summary>
        Public Event DataBinding(ByVal sectionName As String, ByRef data As LayoutDataTable)
        ''' <summary>
        ''' Raised by ImagePrintPage with a MemoryStream holding BMP data; because it is passed
        ''' ByRef, a handler may swap in another stream.
        ''' </summary>
        Public Event ImageCreated(ByRef reportImage As IO.Stream)

        Public Property DisplayName() As String
            Get
                Return _DisplayName
            End Get
            Set(ByVal value As String)
                _DisplayName = value
            End Set
        End Property

        Public Property Width() As Decimal
            Get
                Return _Width
            End Get
            Set(ByVal value As Decimal)
                _Width = value
            End Set
        End Property

        Public Property Height() As Decimal
            Get
                Return _Height
            End Get
            Set(ByVal value As Decimal)
                _Height = value
            End Set
        End Property

        Public Property LeftMargin() As Decimal
            Get
                Return _LeftMargin
            End Get
            Set(ByVal value As Decimal)
                _LeftMargin = value
            End Set
        End Property

        Public Property TopMargin() As Decimal
            Get
                Return _TopMargin
            End Get
            Set(ByVal value As Decimal)
                _TopMargin = value
            End Set
        End Property

        Public Property Background() As Bitmap
            Get
                Return _Background
            End Get
            Set(value As Bitmap)
                _Background = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from property grids. Render reassigns the field to a sorted copy, so a list
        ''' obtained from this getter before a render is no longer the one drawn afterwards.
        ''' </summary>
        <Browsable(False)>
        Public Property SubSections() As List(Of CustomLayoutSubSection)
            Get
                Return _subSections
            End Get
            Set(ByVal value As List(Of CustomLayoutSubSection))
                _subSections = value
            End Set
        End Property

        <Browsable(False)>
        Public Property LayoutItems() As List(Of CustomLayoutItem)
            Get
                Return _layoutItems
            End Get
            Set(ByVal value As List(Of CustomLayoutItem))
                _layoutItems = value
            End Set
        End Property


        ''' <summary>
        ''' Returns True only when a Layout element is found. The lists and background are emptied
        ''' first, so a file without one leaves an empty layout. Header numbers pass through CInt,
        ''' so fractional values are rounded to whole hundredths.
        ''' </summary>
        Public Overridable Function Open(ByVal filename As String) As Boolean
            Dim reader As XmlReader = XmlReader.Create(filename)
            Dim result As Boolean = False
            LayoutItems.Clear()
            SubSections.Clear()
            _Background = Nothing

            If reader.ReadToFollowing("Layout") Then
                'Read the headerdata
                DisplayName = reader.GetAttribute("Name")
                Width = CInt(reader.GetAttribute("Width"))
                Height = CInt(reader.GetAttribute("Height"))
                LeftMargin = CInt(reader.GetAttribute("LeftMargin"))
                TopMargin = CInt(reader.GetAttribute("TopMargin"))
                ' Steps past the Layout start tag so the checks below look at its first child
                ' element.
                reader.ReadStartElement()

                'Read the backgroundimage
                If reader.IsStartElement("Background") Then
                    ' The Base64 text is decoded in 1024-byte chunks until the call returns 0. A
                    ' 2500-byte image comes back as 1024, 1024, 452 and then 0, and that last call
                    ' also moves the reader past the element.
                    Dim buffer(1023) As Byte
                    Dim imageStream As New IO.MemoryStream
                    Dim read As Integer = reader.ReadElementContentAsBase64(buffer, 0, 1024)

                    While read > 0
                        imageStream.Write(buffer, 0, read)
                        read = reader.ReadElementContentAsBase64(buffer, 0, 1024)
                    End While

                    ' A bitmap reads its stream for as long as it lives, so the stream is closed only
                    ' when no bitmap was made of it.
                    If imageStream.Length > 0 Then _Background = New Bitmap(imageStream) Else imageStream.Close()
                End If

                'Read the layoutitems that outside subsection
                If reader.IsStartElement("Items") Then
                    ' Background and then Items are each picked up only when they are the next
                    ' element. The subtree reader keeps the Item search inside this Items element,
                    ' and closing it leaves the outer reader at its end, so the Sections search
                    ' starts afterwards.
                    Dim nodeReader As XmlReader = reader.ReadSubtree

                    While nodeReader.ReadToFollowing("Item")
                        Dim layoutItem As CustomLayoutItem = NodeToItem(nodeReader)
                        LayoutItems.Add(layoutItem)
                    End While
                    nodeReader.Close()
                End If

                'Read the optional subsections
                If reader.ReadToFollowing("Sections") Then
                    Dim nodeReader As XmlReader = reader.ReadSubtree

                    While nodeReader.ReadToFollowing("Section")
                        Dim sub1 As CustomLayoutSubSection = NodeToSection(nodeReader)
                        SubSections.Add(sub1)
                    End While
                    nodeReader.Close()
                End If

                ' A Layout element with no Items or Sections still counts as success.
                result = True
            End If
            reader.Close()
            Return result
        End Function

        ''' <summary>
        ''' Called with the reader on a Section element. Name and Top come from its attributes, and
        ''' a subtree reader then gathers only the Item elements inside this section. Closing it
        ''' moves the outer reader to the end of the section, so the caller's next search finds the
        ''' following one.
        ''' </summary>
        Private Function NodeToSection(ByVal node As XmlReader) As CustomLayoutSubSection
            Dim tempSection As New CustomLayoutSubSection
            tempSection.Name = node.GetAttribute("Name")
            tempSection.Top = CInt(node.GetAttribute("Top"))

            Dim nodeReader As XmlReader = node.ReadSubtree()
            'Sectionitems
            While nodeReader.ReadToFollowing("Item")
                Dim Item As CustomLayoutItem = NodeToItem(nodeReader)
                tempSection.Items.Add(Item)
            End While
            nodeReader.Close()

            Return tempSection
        End Function

        ''' <summary>
        ''' Called with the reader on an Item element, reading its attributes by the names Save
        ''' writes.
        ''' </summary>
        Private Function NodeToItem(ByVal node As XmlReader) As CustomLayoutItem
            Dim Item As New CustomLayoutItem
            Dim ItemFont As New ReceiptFont
            Item.Location = New Point(CInt(node.GetAttribute("X")), CInt(node.GetAttribute("Y")))
            Item.Size = New Size(CInt(node.GetAttribute("Width")), CInt(node.GetAttribute("Height")))
            Item.Text = node.GetAttribute("Text")

            ItemFont.FontName = node.GetAttribute("FontName")
            ' CInt rounds fractional sizes, so a font saved at 8.25 points reads back as 8.
            ItemFont.Size = CInt(node.GetAttribute("FontSize"))
            ' Convert.ToBoolean accepts the True and False text that Save writes for these flags,
            ' ignoring case.
            ItemFont.Bold = Convert.ToBoolean(node.GetAttribute("Bold"))
            ItemFont.Italic = Convert.ToBoolean(node.GetAttribute("Italic"))
            ItemFont.Underline = Convert.ToBoolean(node.GetAttribute("Underline"))
            ItemFont.Strikeout = Convert.ToBoolean(node.GetAttribute("Strikeout"))
            Item.Font = ItemFont.ToFont

            ' Any other value, including a missing attribute, leaves the alignment the new item
            ' was created with.
            Select Case node.GetAttribute("HAlignment")
                Case "Left" : Item.HAlignment = HorizontalAlignment.Left
                Case "Center" : Item.HAlignment = HorizontalAlignment.Center
                Case "Right" : Item.HAlignment = HorizontalAlignment.Right
            End Select
            Return Item
        End Function

        ''' <summary>
        ''' Writes the structure Open reads: Layout attributes, an optional PNG Background in
        ''' Base64, the top-level Items, then Sections, each with its own Items. Numbers and flags
        ''' reach WriteAttributeString through implicit string conversion. Items and Sections are
        ''' written even when empty, and the result is True whenever no exception occurs.
        ''' </summary>
        Public Function Save(ByVal filename As String) As Boolean
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            Dim w As XmlWriter = XmlWriter.Create(filename, settings)

            w.WriteStartDocument()
            w.WriteStartElement("Layout")
            ' Open does not read Version.
            w.WriteAttributeString("Version", 2)
            w.WriteAttributeString("Name", _DisplayName)
            w.WriteAttributeString("Width", _Width)
            w.WriteAttributeString("Height", _Height)
            w.WriteAttributeString("LeftMargin", _LeftMargin)
            w.WriteAttributeString("TopMargin", _TopMargin)

            'Write background image
            If Not _Background Is Nothing Then
                ' Whatever format the bitmap was loaded from, it is stored as PNG.
                Using imageStream As New IO.MemoryStream
                    _Background.Save(imageStream, System.Drawing.Imaging.ImageFormat.Png)

                    Dim buffer As Byte() = imageStream.ToArray
                    w.WriteStartElement("Background")
                    w.WriteBase64(buffer, 0, buffer.Length)
                    w.WriteEndElement()
                    buffer = Nothing
                End Using
            End If

            'Write all the layoutitems
            w.WriteStartElement("Items")
            ' The attribute names match those NodeToItem reads, and HAlignment is written as the
            ' enum name it compares against.
            For Each line As CustomLayoutItem In _layoutItems
                w.WriteStartElement("Item")
                w.WriteAttributeString("X", line.Location.X)
                w.WriteAttributeString("Y", line.Location.Y)
                w.WriteAttributeString("Width", line.Size.Width)
                w.WriteAttributeString("Height", line.Size.Height)
                w.WriteAttributeString("Text", line.Text)
                w.WriteAttributeString("HAlignment", line.HAlignment.ToString)
                w.WriteAttributeString("FontName", line.Font.FontFamily.Name)
                w.WriteAttributeString("FontSize", line.Font.SizeInPoints)
                w.WriteAttributeString("Bold", line.Font.Bold)
                w.WriteAttributeString("Italic", line.Font.Italic)
                w.WriteAttributeString("Underline", line.Font.Underline)
                w.WriteAttributeString("Strikeout", line.Font.Strikeout)
                w.WriteEndElement()
            Next
            w.WriteEndElement()

            'Write all the subsections
            w.WriteStartElement("Sections")
            For Each Section As CustomLayoutSubSection In _subSections
                w.WriteStartElement("Section")
                w.WriteAttributeString("Name", Section.Name)
                w.WriteAttributeString("Top", Section.Top)

                ' Section items go inside a nested Items element, which NodeToSection finds by
                ' searching the section's subtree for Item elements.
                w.WriteStartElement("Items")
                For Each line As CustomLayoutItem In Section.Items
                    w.WriteStartElement("Item")
                    w.WriteAttributeString("X", line.Location.X)
                    w.WriteAttributeString("Y", line.Location.Y)
                    w.WriteAttributeString("Width", line.Size.Width)
                    w.WriteAttributeString("Height", line.Size.Height)
                    w.WriteAttributeString("Text", line.Text)
                    w.WriteAttributeString("HAlignment", line.HAlignment.ToString)
                    w.WriteAttributeString("FontName", line.Font.FontFamily.Name)
                    w.WriteAttributeString("FontSize", line.Font.SizeInPoints)
                    w.WriteAttributeString("Bold", line.Font.Bold)
                    w.WriteAttributeString("Italic", line.Font.Italic)
                    w.WriteAttributeString("Underline", line.Font.Underline)
                    w.WriteAttributeString("Strikeout", line.Font.Strikeout)
                    w.WriteEndElement()
                Next
                ' The first of these closes the section's Items, the second the Section itself.
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()

            w.WriteEndElement()
            w.WriteEndDocument()
            ' Closing flushes the writer and releases the file.
            w.Close()
            Return True
        End Function


        ''' <summary>
        ''' Draws one page through a PrintDocument, either straight to the named printer or into a
        ''' non-modal preview window.
        ''' </summary>
        Public Overridable Sub Print(ByVal docName As String, ByVal preview As Boolean, ByVal printerName As String)

            'Initialize the PrintDocument
            Dim PD As New System.Drawing.Printing.PrintDocument
            PD.DocumentName = docName
            ' PaperSize takes hundredths of an inch, the same unit as Width and Height, so the
            ' layout size passes through with only rounding to whole numbers.
            PD.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Custom", Convert.ToInt32(_Width), Convert.ToInt32(_Height))
            PD.DefaultPageSettings.PrinterSettings.PrinterName = printerName
            ' Zero margins leave positioning to Render, which adds the layout's own margins and
            ' subtracts the printable-area offset.
            PD.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)

            PD.OriginAtMargins = True
            AddHandler PD.BeginPrint, AddressOf PDBeginPrint
            AddHandler PD.PrintPage, AddressOf PDPrintPage
            AddHandler PD.EndPrint, AddressOf PDEndPrint

            If preview Then
                Dim ppd As New PrintPreviewDialog
                ' Sets the caption of the preview dialog itself.
                ppd.FindForm.Text = "Print Preview"
                ppd.Document = PD
                Try
                    ' Makes the preview a child of an open form named frmMain. Any exception from
                    ' this is ignored, and the preview still opens.
                    ppd.MdiParent = Application.OpenForms.Item("frmMain")
                Catch ex As Exception
                End Try
                ppd.Show()
            Else
                ' Print raises BeginPrint, then PrintPage once, since HasMorePages is set False,
                ' then EndPrint, through the handlers added above.
                PD.Print() 'print PD
            End If
        End Sub

        ''' <summary>
        ''' Draws the layout onto an in-memory bitmap and returns it encoded by Atalasoft's
        ''' PdfEncoder in a MemoryStream.
        ''' </summary>
        Public Overridable Function CreatePrintDocument(ByVal docName As String) As System.IO.Stream
            _documentName = docName
            ' At 200 dpi there are two pixels per hundredth of an inch. Width 400 and Height 300
            ' give an 800 by 600 bitmap, and ToPointX on this Graphics turns 100 hundredths into
            ' 200 pixels.
            Dim b As New System.Drawing.Bitmap(CInt(_Width * 2), CInt(_Height * 2))
            ' The resolution is set before the Graphics is made from the bitmap, because its DpiX
            ' and DpiY drive every conversion in Render.
            b.SetResolution(200, 200)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(b)
                Render(g)
                Dim pdfEncoder As New Atalasoft.Imaging.Codec.Pdf.PdfEncoder
                Dim imageStream As New IO.MemoryStream
                Dim aImage As Atalasoft.Imaging.AtalaImage = Atalasoft.Imaging.AtalaImage.FromBitmap(b)
                ' The stream is returned open, and the caller owns it.
                pdfEncoder.Save(imageStream, aImage, Nothing)
                Return imageStream
            End Using
        End Function

        Private Sub PDBeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            'Placeholder for things that have to be done before the print
        End Sub

        Private Sub PDEndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            'Placeholder for things that have to be done after the print
        End Sub

        ''' <summary>
        ''' Pixel page units make the DPI-based conversions in Render land on device pixels. The
        ''' layout always fits one page.
        ''' </summary>
        Private Sub PDPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            e.Graphics.PageUnit = GraphicsUnit.Pixel
            Render(e)
            e.HasMorePages = False
        End Sub

        Private Sub ImageBeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            'Placeholder for things that have to be done before the print
        End Sub

        Private Sub ImageEndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            'Placeholder for things that have to be done after the print
        End Sub

        ''' <summary>
        ''' Renders the page as PDPrintPage does, then creates a bitmap sized to the visible clip
        ''' bounds and draws it on the page. It saves that bitmap as BMP to a new stream, raises
        ''' ImageCreated with the stream and cancels the print job.
        ''' </summary>
        Private Sub ImagePrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            e.Graphics.PageUnit = GraphicsUnit.Pixel
            Render(e)
            e.HasMorePages = False
            Dim outStream As New IO.MemoryStream

            Dim b As New Bitmap(CInt(e.Graphics.VisibleClipBounds.Width), CInt(e.Graphics.VisibleClipBounds.Height))
            Dim pdfEnCoder As Atalasoft.Imaging.Codec.Pdf.PdfEncoder = New Atalasoft.Imaging.Codec.Pdf.PdfEncoder()
            e.Graphics.DrawImage(b, 0, 0)
            b.Save(outStream, System.Drawing.Imaging.ImageFormat.Bmp)
            RaiseEvent ImageCreated(outStream)
            ' Cancelling stops the job once this page is handled.
            e.Cancel = True
        End Sub

        ''' <summary>
        ''' Printer overload of the drawing pass. It follows the same steps as Render(Graphics), but
        ''' corrects the origin for the printer's printable area.
        ''' </summary>
        Private Sub Render(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            Dim SF = StringFormat.GenericTypographic
            Dim Y, X As Integer
            Dim List As New List(Of CustomLayoutSubSection)
            Dim currentOffset As Integer = 0
            Dim g As Graphics = e.Graphics

            X = ToPointX(_LeftMargin, g)
            Y = ToPointY(TopMargin, g)
            ' PrintableArea is also in hundredths, so converting it the same way and subtracting
            ' measures the margins from the paper edge. LeftMargin 50 and a printable-area left of
            ' 25 at 600 dpi give X = 300 − 150 = 150 pixels.
            X -= ToPointX(e.PageSettings.PrintableArea.Left, g)
            Y -= ToPointY(e.PageSettings.PrintableArea.Top, g)

            If Not _Background Is Nothing Then
                g.DrawImage(_Background, X, Y)
            End If

            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

            ' Sections are visited top-down so that each currentOffset includes only the sections
            ' above. OrderBy is stable, so equal Tops keep their list order.
            _subSections = SortSubsectionList(_subSections)

            'First, we figure out where all the variable sections are and how big they need to be
            For Each section As CustomLayoutSubSection In _subSections
                ' Height is stored on the section because GetOffsetFromSubSections reads it for
                ' the top-level items. For example, a section at Top 100 with three rows of 20
                ' gets Height 60, and the next one at Top 300 is drawn from 360.
                section.Height = RenderSubSection(section, g, currentOffset, X, Y)
                currentOffset += section.Height

                'Store a list of subsections to compute the offsets of the layoutitems
                List.Add(section)
            Next

            Dim data As LayoutDataTable = Nothing
            ' The top-level items get one table, requested under the empty name, and only its
            ' first row is used. First fails on an empty table.
            RaiseEvent DataBinding("", data)
            Dim dR As LayoutDataRow = data.First()

            'Now that we have a list, twalk through the layoutitems
            For Each item As CustomLayoutItem In _layoutItems
                'Set the alignment of the stringformat - this object is created each time, so default is reset
                Select Case item.HAlignment
                    Case HorizontalAlignment.Center : SF.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : SF.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : SF.Alignment = StringAlignment.Far
                End Select

                ' We need to find if this item is inside a subsection, and if so, change its top to match the current subsection
                Dim newTop As Integer = GetOffsetFromSubSections(List, item)

                ' Compute bounds
                Dim thisX, thisY, thisWidth, thisHeight As Integer
                thisX = ToPointX(item.Location.X, g) + X
                ' The section shift is added in hundredths before conversion, while X and Y are
                ' already device pixels.
                thisY = ToPointY(item.Location.Y + newTop, g) + Y
                thisWidth = ToPointX(item.Size.Width, g)
                thisHeight = ToPointY(item.Size.Height, g)

                'Replace all tags (such as ~Firstname~)
                ReplaceTags(item, dR)

                'Create the font and draw the text
                Dim layoutItemFont As New Font(item.Font.Name, item.Font.Size, item.Font.Style, GraphicsUnit.Point)
                ' The font is built in points, so its size does not depend on the Pixel page unit
                ' or the DPI; it is disposed after each item.
                g.DrawString(item.Value, layoutItemFont, New SolidBrush(Color.Black), New Rectangle(thisX, thisY, thisWidth, thisHeight), SF)
                layoutItemFont.Dispose()
            Next

        End Sub

        Private Sub Render(ByVal myGraphics As Graphics)
            'This function renders the Layout to the give graphics.  0,0 coordinates are from top left of printable area of screen.  No margin offset is considered in it.
            Dim SF = StringFormat.GenericTypographic
            Dim Y, X As Integer
            Dim List As New List(Of CustomLayoutSubSection)
            Dim currentOffset As Integer = 0

            ' There is no printable-area correction here. At the 200 dpi of CreatePrintDocument, a
            ' LeftMargin of 25 puts items 50 pixels from the left edge.
            X = ToPointX(_LeftMargin, myGraphics)
            Y = ToPointY(TopMargin, myGraphics)

            If Not _Background Is Nothing Then
                myGraphics.DrawImage(_Background, X, Y)
            End If

            myGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

            ' Same stable sort by Top as in the printer overload, replacing the field.
            _subSections = SortSubsectionList(_subSections)

            'First, we figure out where all the variable sections are and how big they need to be
            For Each section As CustomLayoutSubSection In _subSections
                section.Height = RenderSubSection(section, myGraphics, currentOffset, X, Y)
                currentOffset += section.Height

                'Store a list of subsections to compute the offsets of the layoutitems
                List.Add(section)
            Next

            Dim data As LayoutDataTable = Nothing
            RaiseEvent DataBinding("", data)
            ' As in the printer overload, only the first row of the empty-name table fills the
            ' top-level tags.
            Dim dR As LayoutDataRow = data.First()

            'Now that we have a list, twalk through the layoutitems
            For Each item As CustomLayoutItem In _layoutItems
                'Set the alignment of the stringformat - this object is created each time, so default is reset
                Select Case item.HAlignment
                    Case HorizontalAlignment.Center : SF.Alignment = StringAlignment.Center
                    Case HorizontalAlignment.Left : SF.Alignment = StringAlignment.Near
                    Case HorizontalAlignment.Right : SF.Alignment = StringAlignment.Far
                End Select

                ' We need to find if this item is inside a subsection, and if so, change its top to match the current subsection
                Dim newTop As Integer = GetOffsetFromSubSections(List, item)

                ' Compute bounds
                Dim thisX, thisY, thisWidth, thisHeight As Integer
                thisX = ToPointX(item.Location.X, myGraphics) + X
                thisY = ToPointY(item.Location.Y + newTop, myGraphics) + Y
                thisWidth = ToPointX(item.Size.Width, myGraphics)
                thisHeight = ToPointY(item.Size.Height, myGraphics)

                'Replace all tags (such as ~Firstname~)
                ReplaceTags(item, dR)

                'Create the font and draw the text
                Dim layoutItemFont As New Font(item.Font.Name, item.Font.Size, item.Font.Style, GraphicsUnit.Point)
                myGraphics.DrawString(item.Value, layoutItemFont, New SolidBrush(Color.Black), New Rectangle(thisX, thisY, thisWidth, thisHeight), SF)
                layoutItemFont.Dispose()
            Next

        End Sub

        ''' <summary>
        ''' Fills layoutItem.Value from its Text template and leaves Text untouched, so the next row
        ''' or render starts from the original tags. Each key in the row is replaced literally, in
        ''' the row's enumeration order, so a value that contains a later key is replaced again.
        ''' </summary>
        Public Sub ReplaceTags(ByRef layoutItem As CustomLayoutItem, ByVal row As LayoutDataRow)
            Dim s As String = layoutItem.Text
            For Each kvps In row
                ' String.Replace rejects an empty search string, so blank keys are skipped, and
                ' whitespace-only keys are skipped too.
                If Not String.IsNullOrWhiteSpace(kvps.Key) Then
                    s = s.Replace(kvps.Key, kvps.Value)
                End If
            Next kvps
            layoutItem.Value = s
        End Sub

        ''' <summary>
        ''' Returns how far a top-level item moves down because sections above it grew. For each
        ''' section whose Top is strictly less than the item's Y, it adds Height minus 20. An item
        ''' at Y 500 below sections of Height 60 and 40 moves by 40 + 20 = 60, and a section with no
        ''' rows contributes −20. Heights come from the latest render, so Render calls this after
        ''' its section loop.
        ''' </summary>
        Public Function GetOffsetFromSubSections(ByVal subsections As List(Of CustomLayoutSubSection), ByVal layoutItem As CustomLayoutItem)
            ' We need to find if this item is inside a subsection, and if so, change its top to match the current subsection
            Dim subSectionOffset As Integer = 0

            For Each subsection In subsections
                If layoutItem.Location.Y > subsection.Top Then
                    subSectionOffset += subsection.Height
                    'Slightly behind a subsection should be considered to be inside the section
                    'Solves a bug creating the Act section with the Narrative section
                    subSectionOffset -= 20
                End If
            Next
            Return subSectionOffset
        End Function

        ''' <summary>
        ''' Returns a new list ordered by ascending Top; the list passed in is left as it was.
        ''' </summary>
        Public Function SortSubsectionList(ByVal subsections As List(Of CustomLayoutSubSection)) As List(Of CustomLayoutSubSection)
            Dim subsectionList As New List(Of CustomLayoutSubSection)
            For Each subsection In subsections.OrderBy(Function(section) section.Top)
                subsectionList.Add(subsection)
            Next subsection
            Return subsectionList
        End Function

        ''' <summary>
        ''' Draws one row of the section's items per data row and returns the total height used, in
        ''' hundredths. sectionOffset is the summed height of the earlier sections, so the sections
        ''' stack. offsetX and offsetY are the device offsets (the margins) the top-level items take.
        ''' </summary>
        Private Function RenderSubSection(ByVal section As CustomLayoutSubSection, ByVal g As Graphics, ByVal sectionOffset As Integer, ByVal offsetX As Integer, ByVal offsetY As Integer) As Integer
            Dim SF As StringFormat = StringFormat.GenericTypographic
            Dim lineHeight As Integer = Nothing
            Dim curLine As CustomLayoutItem
            Dim Y, X, curY, Height As Integer
            Dim curData As LayoutDataRow
            Dim recNo As Integer = 0
            Dim layoutItemFont As Font

            'Calulate the height per record per subsection
            For Each line As CustomLayoutItem In section.Items
                ' lineHeight is the lowest item bottom, Y plus Height, in hundredths relative to
                ' the section's Top, and it sets the pitch between rows. Items at Y 0 with Height
                ' 15 and at Y 10 with Height 12 give 22.
                If line.Location.Y + line.Size.Height > lineHeight Then lineHeight = line.Location.Y + line.Size.Height
            Next
            If lineHeight = 0 Then lineHeight = 1 'Compensate for sections with no items so the events get raised

            ' trigger the request for data
            Dim data As LayoutDataTable = Nothing
            ' An empty table draws nothing and gives the section height 0, so later sections do
            ' not move for it.
            RaiseEvent DataBinding(section.Name, data)

            ' For every record render the contents
            For Each curData In data
                recNo += 1
                For Each curLine In section.Items
                    Select Case curLine.HAlignment
                        Case HorizontalAlignment.Center : SF.Alignment = StringAlignment.Center
                        Case HorizontalAlignment.Left : SF.Alignment = StringAlignment.Near
                        Case HorizontalAlignment.Right : SF.Alignment = StringAlignment.Far
                    End Select

                    ' Row n starts (n − 1) line heights below the section's Top plus the earlier
                    ' sections' total. With Top 100, offset 60 and a pitch of 22, the third row
                    ' starts at 204.
                    curY = (recNo - 1) * lineHeight
                    curY += section.Top + sectionOffset
                    ' offsetX and offsetY are already device pixels, so they are added after the
                    ' item's hundredths are converted.
                    X = ToPointX(curLine.Location.X, g) + offsetX
                    Y = ToPointY(curLine.Location.Y + curY, g) + offsetY
                    Dim Width As Integer = ToPointX(curLine.Size.Width, g)
                    Height = ToPointY(curLine.Size.Height, g)

                    ' Value is overwritten for each row from the unchanged Text, so each row shows
                    ' its own data.
                    ReplaceTags(curLine, curData)

                    ' Same per-item font handling as the top-level pass, sized in points and
                    ' disposed after drawing.
                    layoutItemFont = New Font(curLine.Font.Name, curLine.Font.Size, curLine.Font.Style, GraphicsUnit.Point)
                    g.DrawString(curLine.Value, layoutItemFont, New SolidBrush(Color.Black), New Rectangle(X, Y, Width, Height), SF)
                    layoutItemFont.Dispose()
                Next
            Next

            ' return the height of the complete subsection
            Return lineHeight * recNo

        End Function


        ''' <summary>
        ''' Converts hundredths of an inch to device units with the horizontal DPI. The Double
        ''' division keeps fractions until CInt rounds, so 150 at 600 dpi gives 900 and 25 at 96 dpi
        ''' gives 24.
        ''' </summary>
        Friend Function ToPointX(ByVal HundredthInch As Integer, ByVal g As Graphics) As Integer
            Return CInt((HundredthInch / 100.0) * g.DpiX)
        End Function

        ''' <summary>
        ''' Same conversion with the vertical DPI, so devices with unequal horizontal and vertical
        ''' resolution still map correctly.
        ''' </summary>
        Friend Function ToPointY(ByVal HundredthInch As Integer, ByVal g As Graphics) As Integer
            Return CInt((HundredthInch / 100.0) * g.DpiY)
        End Function


    End Class
End Namespace
