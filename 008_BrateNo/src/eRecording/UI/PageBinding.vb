' Holds the annotation state for one page of a recording image and converts between stored stamp
' records and on-screen annotations. LoadStampSet turns saved stamps into grey-tinted previous
' layers. New label stamps, related-document stamps and package stamps all go into the one current
' layer. Every annotation carries its LabelStamp in the WPF Tag property, and every previous layer
' carries its StampLayer. CacheStampSet later copies positions and sizes from the annotations back
' into those tagged records and builds a fresh StampSet. Rendering works at DPI pixels per inch,
' so label inches become bitmap pixels.
Namespace BrateNo.eRecording.UI

    Public Class PageBinding
        Implements IDisposable
        Implements System.ComponentModel.INotifyPropertyChanged

        Private _number As Integer

        Public Property IsUserAdded As Boolean

        ''' <summary>
        ''' Page number within the document. GetRenderedLabel reads it to decide which item set a
        ''' one-per-page label renders.
        ''' </summary>
        Public Property Number() As Integer
            Get
                Return _number
            End Get
            Set(value As Integer)
                _number = value
                NotifyPropertyChanged("Number")
            End Set
        End Property

        ''' <summary>
        ''' Holds one annotation layer per StampLayer loaded by LoadStampSet, each tagged with its
        ''' source StampLayer so CacheStampSet can write positions back into it.
        ''' </summary>
        Private _previousLayers As New List(Of Atalasoft.Annotate.Wpf.WpfLayerAnnotation)
        Public ReadOnly Property PreviousLayers() As List(Of Atalasoft.Annotate.Wpf.WpfLayerAnnotation)
            Get
                Return _previousLayers
            End Get
        End Property
        ''' <summary>
        ''' Receives every annotation added on this page. The constructor creates it, so it is only
        ''' Nothing after Dispose.
        ''' </summary>
        Private _currentLayer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation

        Public Property CurrentLayer() As Atalasoft.Annotate.Wpf.WpfLayerAnnotation
            Get
                Return _currentLayer
            End Get
            Set(value As Atalasoft.Annotate.Wpf.WpfLayerAnnotation)
                _currentLayer = value
                NotifyPropertyChanged("CurrentLayer")
            End Set
        End Property
        Private _annotationsPlaced As Boolean

        Public Property AnnotationsPlaced() As Boolean
            Get
                Return _annotationsPlaced
            End Get
            Set(value As Boolean)
                _annotationsPlaced = value
                NotifyPropertyChanged("AnnotationsPlaced")
            End Set
        End Property

        ''' <summary>
        ''' Starts empty and is replaced as a whole by CacheStampSet, so callers holding the old
        ''' instance keep stale data.
        ''' </summary>
        Private _stampSet As New StampSet
        Public ReadOnly Property StampSet() As StampSet
            Get
                Return _stampSet
            End Get
        End Property

        ''' <summary>
        ''' Pixels per inch used when rendering labels and converting inch offsets into annotation
        ''' coordinates.
        ''' </summary>
        Public Property DPI() As Integer = 300

        ''' <summary>
        ''' Used by GetRenderedLabel to keep labels inside the image. While it holds the default
        ''' empty size, that clamp moves labels to negative coordinates.
        ''' </summary>
        Private _currentImageSize As System.Drawing.Size

        ''' <summary>
        ''' Setting this raises no PropertyChanged event, unlike Number, CurrentLayer and
        ''' AnnotationsPlaced.
        ''' </summary>
        Public Property CurrentImageSize() As System.Drawing.Size
            Get
                Return _currentImageSize
            End Get
            Set(value As System.Drawing.Size)
                _currentImageSize = value
            End Set
        End Property
        Public Sub New()
            _currentLayer = New Atalasoft.Annotate.Wpf.WpfLayerAnnotation
        End Sub

        ''' <summary>
        ''' Stacks every current-layer label down the right edge of the image. The ByRef offset
        ''' carries each label's bottom into the next call, and the image's horizontal resolution
        ''' sets the padding. The flag is written to the field directly, so no PropertyChanged event
        ''' is raised for it.
        ''' </summary>
        Public Sub PlaceLabels(ByRef image As Atalasoft.Imaging.AtalaImage)
            Dim verticalOffset As Integer = 0
            For Each item As Atalasoft.Annotate.Wpf.WpfAnnotationUI In _currentLayer.Items
                item.Location = GetLabelPosition(New Windows.Size(image.Width, image.Height), item.Size, image.Resolution.X, verticalOffset)
            Next
            _annotationsPlaced = True

        End Sub
        ''' <summary>
        ''' Adds one new previous layer per StampLayer, keeping the stamps' stored Left, Top and
        ''' Rotation. Calling it twice appends the layers twice.
        ''' </summary>
        Public Sub LoadStampSet(stamps As StampSet)

            For Each layer As StampLayer In stamps.Layers

                Dim newLayer As New Atalasoft.Annotate.Wpf.WpfLayerAnnotation
                For Each oStamp As LabelStamp In layer.Stamps
                    Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

                    ' A stamp whose label file is missing comes back as Nothing and is skipped, so
                    ' the layer can hold fewer items than the StampLayer has stamps.
                    newLabel = GetRenderedLabel(oStamp, DPI, StampRenderStyle.Previous)
                    If newLabel IsNot Nothing Then
                        ' Overrides the location computed from the label definition with the
                        ' position saved in the stamp.
                        newLabel.Location = New Windows.Point(oStamp.Left, oStamp.Top)
                        newLabel.Rotation = oStamp.Rotation
                        newLabel.SetValue(System.Windows.FrameworkElement.TagProperty, oStamp)
                        newLayer.Items.Add(newLabel)

                    End If

                Next
                newLayer.SetValue(System.Windows.FrameworkElement.TagProperty, layer)
                _previousLayers.Add(newLayer)
            Next

        End Sub
        ''' <summary>
        ''' Rebuilds the stamp records from what is on screen. Each previous layer's StampLayer is
        ''' emptied and refilled in item order, and the current layer becomes a new StampLayer
        ''' stamped with currentQueueID. The LabelStamp objects are the tagged instances themselves,
        ''' updated in place.
        ''' </summary>
        Public Sub CacheStampSet(currentQueueID As Integer)

            Dim cachedSet As New StampSet

            For Each wpflayer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation In _previousLayers

                ' Relies on LoadStampSet having tagged the layer. An untagged layer yields Nothing
                ' and the Clear call fails.
                Dim layer As StampLayer = wpflayer.GetValue(System.Windows.FrameworkElement.TagProperty)
                layer.Stamps.Clear()
                For Each label As Atalasoft.Annotate.Wpf.WpfAnnotationUI In wpflayer.Items
                    Dim oStamp As LabelStamp = label.GetValue(System.Windows.FrameworkElement.TagProperty)
                    ' Locations and sizes are annotation pixels, truncated toward the nearest
                    ' whole number by CInt.
                    oStamp.Left = CInt(label.Location.X)
                    oStamp.Top = CInt(label.Location.Y)
                    oStamp.Width = CInt(label.Size.Width)
                    oStamp.Height = CInt(label.Size.Height)
                    oStamp.Rotation = CInt(label.Rotation)
                    layer.Stamps.Add(oStamp)
                Next
                cachedSet.Layers.Add(layer)
            Next

            ' Always appended last, even when the current layer is empty, so the cached set has
            ' one more layer than there are previous layers.
            Dim newlayer As New StampLayer
            newlayer.QueueID = currentQueueID
            For Each label As Atalasoft.Annotate.Wpf.WpfAnnotationUI In _currentLayer.Items

                Dim oStamp As LabelStamp = label.GetValue(System.Windows.FrameworkElement.TagProperty)
                oStamp.Left = CInt(label.Location.X)
                oStamp.Top = CInt(label.Location.Y)
                oStamp.Width = CInt(label.Size.Width)
                oStamp.Height = CInt(label.Size.Height)
                oStamp.Rotation = CInt(label.Rotation)
                newlayer.Stamps.Add(oStamp)
            Next
            cachedSet.Layers.Add(newlayer)
            _stampSet = cachedSet

        End Sub
        ''' <summary>
        ''' Wraps a label definition's file in a new stamp with no fields, position or rotation,
        ''' then renders it through AddStamp.
        ''' </summary>
        Public Function AddLabelStamp(label As LabelDefinition) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            Dim oStamp As New LabelStamp
            oStamp.LabelFilename = label.Filename
            Return AddStamp(oStamp)

        End Function
        Public Function AddStamp(stamp As LabelStamp) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            ' The result is Nothing when the label file does not exist, and then no stamp is added.
            newLabel = GetRenderedLabel(stamp, DPI, StampRenderStyle.Current)
            If newLabel Is Nothing Then Return Nothing
            newLabel.SetValue(System.Windows.FrameworkElement.TagProperty, stamp)
            ' Records which user placed the stamp on the annotation itself.
            newLabel.UserName = CurrentUser.UserName
            _currentLayer.Items.Add(newLabel)

            Return newLabel

        End Function
        ''' <summary>
        ''' Padding is a sixteenth of an inch. At 300 dpi, 0.0625 * 300 = 18.75, which rounds to pad
        ''' 19 and a double pad of 38. With a 2550 pixel wide image and a 600 by 150 label, the
        ''' label sits at (1912, 38+offset), and the offset grows by 150 + 19 = 169 for the next
        ''' label.
        ''' </summary>
        Private Function GetLabelPosition(imageSize As System.Windows.Size, labelSize As System.Windows.Size, dpi As Integer, ByRef verticalOffset As Integer) As System.Windows.Point

            Dim pad As Integer = (0.0625 * dpi)
            Dim labelPos As System.Windows.Point
            Dim xPad As Integer = pad * 2
            Dim yPad As Integer = pad * 2
            labelPos = New System.Windows.Point(imageSize.Width - labelSize.Width - xPad, verticalOffset + yPad)
            verticalOffset += (labelSize.Height + pad)
            Return labelPos

        End Function
        ''' <summary>
        ''' Adds a stamp defined by the package. Its "&lt;RELATED&gt;" marker and CanDelete False
        ''' distinguish it from the user-added kind built by AddRelatedStamp. Top and Left are taken
        ''' as inches by GetRelatedStamp.
        ''' </summary>
        Public Sub LoadPackageDefinedStamps(stamp As ERecordingModule.Domain.RelatedStamp)
            Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            newLabel = Me.GetRelatedStamp(stamp.Width, stamp.Height, stamp.Top, stamp.Left, stamp.TempText)

            Dim textFields As New List(Of TextStampTag)
            textFields.Add(New TextStampTag With {.Caption = stamp.TempText, .Tag = stamp.StampType, .Value = stamp.DocumentSequence})
            ' Arithmetic binds tighter than &, so the tooltip shows the document's position
            ' counted from the lowest sequence. For example, sequence 12 with lowest 10 gives
            ' "Doc: 3".
            Dim oStamp As New LabelStamp With {.LabelFilename = "<RELATED>",
                                               .Height = stamp.Height,
                                               .Width = stamp.Width,
                                               .Top = stamp.Top,
                                               .Left = stamp.Left,
                                               .Rotation = 0,
                                               .CanDelete = False,
                                               .Tooltip = "Doc: " & stamp.DocumentSequence - stamp.LowestSequence + 1 & ", Value: " & stamp.StampType,
                                               .Fields = textFields}
            Dim newlayer As StampLayer = New StampLayer With {.QueueID = 0, .Stamps = New List(Of LabelStamp) From {oStamp}}

            newLabel.SetValue(System.Windows.FrameworkElement.TagProperty, oStamp)
            _currentLayer.Items.Add(newLabel)

        End Sub
        ''' <summary>
        ''' Same as LoadPackageDefinedStamps, but it marks the stamp "&lt;USER_RELATED&gt;" and
        ''' allows deletion.
        ''' </summary>
        Public Sub AddRelatedStamp(stamp As ERecordingModule.Domain.RelatedStamp)

            Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            newLabel = Me.GetRelatedStamp(stamp.Width, stamp.Height, stamp.Top, stamp.Left, stamp.TempText)
            Dim textFields As New List(Of TextStampTag)
            textFields.Add(New TextStampTag With {.Caption = stamp.TempText, .Tag = stamp.StampType, .Value = stamp.DocumentSequence})
            Dim oStamp As New LabelStamp With {.LabelFilename = "<USER_RELATED>",
                                               .Height = stamp.Height,
                                               .Width = stamp.Width,
                                               .Top = stamp.Top,
                                               .Left = stamp.Left,
                                               .Rotation = 0,
                                               .CanDelete = True,
                                               .Tooltip = "Doc: " & stamp.DocumentSequence - stamp.LowestSequence + 1 & ", Value: " & stamp.StampType,
                                               .Fields = textFields}
            Dim newlayer As StampLayer = New StampLayer With {.QueueID = 0, .Stamps = New List(Of LabelStamp) From {oStamp}}
            newLabel.SetValue(System.Windows.FrameworkElement.TagProperty, oStamp)
            _currentLayer.Items.Add(newLabel)

        End Sub
        ''' <summary>
        ''' Renders the text in 9 point Arial on a translucent blue background. The bitmap is sized
        ''' to the measured text plus one pixel, and the location is placed at left and top inches
        ''' times DPI. For example, left 1.5 at 300 dpi gives x 450.
        ''' </summary>
        Public Function GetRelatedStamp(width As Double, height As Double, top As Double, left As Double, tempText As String) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            ' A scratch bitmap at the target resolution exists only to get a Graphics for
            ' MeasureString, so the measurement matches the DPI the label is drawn at.
            Dim tmpImg = New Drawing.Bitmap(300, CInt(height))
            tmpImg.SetResolution(DPI, DPI)

            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(tmpImg)
            Dim labelFont As New Drawing.Font("Arial", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
            Dim sf As Drawing.SizeF = g.MeasureString(tempText, labelFont)
            labelFont.Dispose()

            tmpImg.Dispose()
            g.Dispose()

            Dim newWidth As Integer = CInt(sf.Width + 1)
            Dim newHeight As Integer = CInt(sf.Height + 1)
            Dim labelImg As New Drawing.Bitmap(newWidth, newHeight)
            labelImg.SetResolution(DPI, DPI)
            Using gfx As Drawing.Graphics = Drawing.Graphics.FromImage(labelImg)
                Dim font As New Drawing.Font("Arial", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
                Dim textBrush As New Drawing.SolidBrush(Drawing.Color.FromArgb(255, 0, 0, 0))

                Dim rect As New Drawing.Rectangle(0, 0, newWidth, newHeight)
                Dim stringFmt As New Drawing.StringFormat()
                stringFmt.Alignment = Drawing.StringAlignment.Near

                gfx.Clear(Drawing.Color.FromArgb(64, 0, 0, 200))
                gfx.DrawString(tempText, font, textBrush, rect, stringFmt)
                font.Dispose()
                textBrush.Dispose()
                stringFmt.Dispose()

            End Using
            Dim labelData As Atalasoft.Annotate.AnnotationImage
            labelData = New Atalasoft.Annotate.AnnotationImage(labelImg)
            newLabel = New Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            newLabel.Image = labelData


            newLabel.Size = New Windows.Size(labelImg.Width, labelImg.Height)
            Dim newX As Double = Val(left) * DPI
            Dim newY As Double = Val(top) * DPI
            newLabel.Location = New Windows.Point(newX, newY)
            ' Fixed size, because resizing would stretch the rendered text image.
            newLabel.CanResize = False
            Return newLabel

        End Function

        ''' <summary>
        ''' Produces the final opaque text image for a related stamp. The first field's Tag picks
        ''' the text: the related document's number, the book or page of its non-primary instrument,
        ''' or its short record date. The stamp's Width and Height are overwritten with the measured
        ''' text size plus one pixel.
        ''' </summary>
        Public Function GetRenderedRelatedStamp(ByRef stamp As LabelStamp, relatedDocument As Document, ByRef dataContext As ServerDataDC) As Drawing.Bitmap

            Dim stampText As String
            ' Takes only a non-primary instrument. Without one, Book and Page leave the text
            ' unassigned.
            Dim di As DocInstrument = dataContext.DocInstruments.FirstOrDefault(Function(d) d.DocID = relatedDocument.DocID AndAlso d.IsPrimary = False)

            Select Case stamp.Fields(0).Tag
                Case "DocNum"
                    stampText = relatedDocument.DocNumber
                Case "Book"
                    If di IsNot Nothing Then stampText = di.Book
                Case "Page"
                    If di IsNot Nothing Then stampText = di.Page
                Case "Date"
                    If relatedDocument.RecordDateTime IsNot Nothing Then stampText = CDate(relatedDocument.RecordDateTime).ToShortDateString
                Case Else
                    stampText = String.Empty
            End Select

            Dim tmpImg = New Drawing.Bitmap(300, stamp.Height)
            tmpImg.SetResolution(DPI, DPI)

            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(tmpImg)
            Dim labelFont As New Drawing.Font("Arial", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
            Dim sf As Drawing.SizeF = g.MeasureString(stampText, labelFont)
            labelFont.Dispose()

            tmpImg.Dispose()
            g.Dispose()

            stamp.Width = CInt(sf.Width + 1)
            stamp.Height = CInt(sf.Height + 1)
            Dim labelImg As New Drawing.Bitmap(stamp.Width, stamp.Height)
            labelImg.SetResolution(DPI, DPI)
            Using gfx As Drawing.Graphics = Drawing.Graphics.FromImage(labelImg)

                Dim font As New Drawing.Font("Arial", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
                Dim textBrush As New Drawing.SolidBrush(Drawing.Color.FromArgb(255, 0, 0, 0))

                Dim rect As New Drawing.Rectangle(0, 0, stamp.Width, stamp.Height)
                Dim stringFmt As New Drawing.StringFormat()
                stringFmt.Alignment = Drawing.StringAlignment.Near

                ' White background, unlike the translucent on-screen versions, so the image suits
                ' final output.
                gfx.Clear(Drawing.Color.White)
                gfx.DrawString(stampText, font, textBrush, rect, stringFmt)
                font.Dispose()
                textBrush.Dispose()
                stringFmt.Dispose()

            End Using

            Return labelImg

        End Function

        ''' <summary>
        ''' Related-stamp markers skip the label file and render the first field's caption as text.
        ''' Otherwise the label definition is opened, its item text is filled in, and it is drawn to
        ''' a bitmap of its size in inches times dpi. The result is an annotation whose tint follows
        ''' style.
        ''' </summary>
        Public Function GetRenderedLabel(stamp As LabelStamp, dpi As Integer, style As StampRenderStyle) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation

            If stamp.LabelFilename = "<RELATED>" Or stamp.LabelFilename = "<USER_RELATED>" Then
                Return GetRelatedStamp(stamp.Width, stamp.Height, stamp.Top, stamp.Left, stamp.Fields(0).Caption)
            End If

            Dim newLabel As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            Dim oLabel As New LabelDefinition
            ' A missing label file yields Nothing. LoadStampSet and AddStamp check for this.
            If Not IO.File.Exists(stamp.LabelFilename) Then Return newLabel
            oLabel.Open(stamp.LabelFilename)

            'fill the label with the stamp values
            For Each item As LabelItem In oLabel.PrimaryItems
                ' Only stamp labels substitute field values: each field's Tag text inside an item
                ' is replaced by its Value, before the preview text is computed from the result.
                If oLabel.LabelType = LabelTypeEnum.StampLabel Then
                    Dim newText As String = item.Text
                    For Each field As TextStampTag In stamp.Fields
                        newText = newText.Replace(field.Tag, field.Value)
                    Next
                    item.Text = newText
                    item.Text = item.GetPreviewText

                Else
                    item.Text = item.GetPreviewText
                End If
            Next
            For Each item As LabelItem In oLabel.SecondaryItems
                If oLabel.LabelType = LabelTypeEnum.StampLabel Then
                    Dim newText As String = item.Text
                    For Each field As TextStampTag In stamp.Fields
                        newText = newText.Replace(field.Tag, field.Value)
                    Next
                    item.Text = newText
                    item.Text = item.GetPreviewText

                Else
                    item.Text = item.GetPreviewText
                End If
            Next
            Dim labelImg As New Drawing.Bitmap(CInt(oLabel.Width * dpi), CInt(oLabel.Height * dpi))
            labelImg.SetResolution(dpi, dpi)

            Using gfx As Drawing.Graphics = Drawing.Graphics.FromImage(labelImg)
                ' Current stamps are tinted translucent blue, previous ones translucent grey, and
                ' any other style is transparent.
                Select Case style
                    Case StampRenderStyle.Current
                        gfx.Clear(Drawing.Color.FromArgb(64, 0, 0, 200))
                    Case StampRenderStyle.Previous
                        gfx.Clear(Drawing.Color.FromArgb(64, 200, 200, 200))
                    Case Else
                        gfx.Clear(Drawing.Color.Transparent)
                End Select


                ' A one-per-page label draws set 1 on page 1, or on any page when it has no
                ' secondary items, and draws set 2 on later pages.
                If oLabel.OnePerPage Then
                    If Me.Number = 1 Or oLabel.SecondaryItems.Count = 0 Then
                        oLabel.RenderToGraphics(gfx, 1)
                    Else
                        oLabel.RenderToGraphics(gfx, 2)
                    End If
                Else
                    oLabel.RenderToGraphics(gfx, 1)
                End If
            End Using

            Dim labelData As Atalasoft.Annotate.AnnotationImage
            labelData = New Atalasoft.Annotate.AnnotationImage(labelImg)
            newLabel = New Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            newLabel.Image = labelData

            newLabel.Size = New Windows.Size(labelImg.Width, labelImg.Height)
            'set the location to the value in the label definition
            Dim newX As Double = Val(oLabel.Left) * dpi
            Dim newY As Double = Val(oLabel.Top) * dpi
            'make sure it's not off the page
            If newX > _currentImageSize.Width - labelImg.Width Then
                newX = _currentImageSize.Width - labelImg.Width
            End If
            If newY > _currentImageSize.Height - labelImg.Height Then
                newY = _currentImageSize.Height - labelImg.Height
            End If
            newLabel.Location = New Windows.Point(newX, newY)
            newLabel.CanResize = False
            Return newLabel
        End Function


#Region "IDisposable Support"
        ''' <summary>
        ''' Set after the first call whether or not disposing was requested, so later calls do
        ''' nothing.
        ''' </summary>
        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            ' Releases the references to the layers and the stamp set. After this, StampSet
            ' returns Nothing and CurrentLayer is Nothing.
            If Not Me.disposedValue Then
                If disposing Then
                    For Each obj In _previousLayers
                        obj = Nothing
                    Next
                    _currentLayer = Nothing
                    For Each obj In StampSet.Layers
                        obj = Nothing
                    Next
                    _stampSet = Nothing
                End If

            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

#Region "Property Changed Notifications"
        ' Declare the PropertyChanged event
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ' NotifyPropertyChanged will raise the PropertyChanged event, passing the
        ' source property that is being updated.
        Private Sub NotifyPropertyChanged(ByVal info As String)
            ' Only the Number, CurrentLayer and AnnotationsPlaced setters raise this.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
        End Sub

#End Region

    End Class
End Namespace
