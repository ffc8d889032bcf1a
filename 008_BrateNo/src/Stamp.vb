' Models label stamps placed on queue layers, converts stamp sets to and from XML, and loads label
' definitions from resource folders. StampSet holds StampLayers, each holding LabelStamps whose
' Fields are TextStampTag values; ToXML writes that tree as nested elements with lowercase
' attributes, and FromXML reads the same names back. RichStamp implements IStamp, builds a WPF
' preview, and customizes serialization so only its default location and rotation are written.
' StampStore builds LabelDefinition lists by opening XML files from a Labels folder, either every
' file or only those linked to a user through ServerDataDC.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap

Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Imports System.Data.Linq

Namespace BrateNo
    ''' <summary>
    ''' One placed label on a layer, with integer position, size and rotation. ToXML and FromXML
    ''' carry every property except IsRelatingReference, which is lost on an XML round trip.
    ''' </summary>
    Public Class LabelStamp
        Public Property LabelFilename As String
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Rotation As Integer
        ''' <summary>
        ''' FromXML also falls back to True when the candelete attribute is empty or absent, so both
        ''' paths agree on the default.
        ''' </summary>
        Public Property CanDelete As Boolean = True
        Public Property Tooltip As String

        Public Property Fields As New List(Of TextStampTag)

        Public Property IsRelatingReference As Boolean

    End Class

    Public Class RichStamp
        Implements ISerializable, IStamp

        'tags bound to the stamp
        Private _tags As New List(Of TextStampTag)

        ''' <summary>
        ''' Returns the live list with no setter, so callers add and remove tags on it directly.
        ''' </summary>
        Public ReadOnly Property Tags As List(Of TextStampTag)
            Get
                Return _tags
            End Get
        End Property

        Public Property ImagePath As String
        Public Property ImageLocation As System.Drawing.Point
        Public Property ImageSize As System.Drawing.Size
        Public Property Text As String

        Public Property DefaultWidth As Decimal
        Public Property DefaultHeight As Decimal
        Public Property DefaultLocation As System.Drawing.Point Implements IStamp.DefaultLocation

        Public Property Location As System.Drawing.Point Implements IStamp.Location

        Public Property DefaultRotation As Integer Implements IStamp.DefaultRotation
        Public Property Rotation As Integer Implements IStamp.Rotation

        ''' <summary>
        ''' New stamps start at a 2 by 2 default size with Location (6, 0), while DefaultLocation
        ''' stays at (0, 0).
        ''' </summary>
        Public Sub New()
            Me.DefaultWidth = 2
            Me.DefaultHeight = 2
            Me.Location = New System.Drawing.Point(6, 0)
        End Sub

        ''' <summary>
        ''' Serialization constructor that reads only the three keys GetObjectData writes. The
        ''' parameterless constructor does not run here, so DefaultWidth, DefaultHeight and Location
        ''' come back as zero values.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' With no info, every property keeps its type default.
            If (info Is Nothing) Then
                Return
            End If

            Me.DefaultRotation = info.GetInt32("DefaultRotation")
            Dim x As Integer = info.GetInt32("DefaultX")
            Dim y As Integer = info.GetInt32("DefaultY")
            Me.DefaultLocation = New System.Drawing.Point(x, y)

            Return
        End Sub

        ''' <summary>
        ''' The key names must match the ones read in the serialization constructor. Tags, Text,
        ''' ImagePath, Location and Rotation are not written, so they do not survive serialization.
        ''' </summary>
        Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("DefaultX", Me.DefaultLocation.X)
            info.AddValue("DefaultY", Me.DefaultLocation.Y)
            info.AddValue("DefaultRotation", Me.DefaultRotation)

            Return
        End Sub


        ''' <summary>
        ''' Shows the image when ImagePath is set, otherwise the text, otherwise a placeholder
        ''' string. The presenter is capped at 200 by 80.
        ''' </summary>
        Public Function GetPreview() As UIElement Implements IStamp.GetPreview
            Dim cp As New ContentPresenter

            If Not String.IsNullOrEmpty(Me.ImagePath) Then
                Dim i As New System.Windows.Controls.Image
                ' Uri requires an absolute path or URI here, because a relative string throws
                ' UriFormatException.
                Dim bi As New System.Windows.Media.Imaging.BitmapImage(New Uri(Me.ImagePath))
                ' Freezing makes the bitmap immutable, so it can be shared across threads.
                bi.Freeze()

                i.Source = bi
                cp.Content = i
            ElseIf Not String.IsNullOrEmpty(Me.Text) Then
                cp.Content = Me.Text
            Else
                cp.Content = "This is a preview"
            End If


            cp.MaxWidth = 200
            cp.MaxHeight = 80

            Return cp
        End Function

    End Class

    Partial Public Class StampDefinitionControl
        Inherits System.Windows.Controls.UserControl

    End Class

    Public Class StampLayer
        Public Property QueueID As Integer
        Public Property Stamps As New List(Of LabelStamp)

    End Class

    Public Class StampSet
        Private tagCode As Integer = 58000

        Public Property Layers As New List(Of StampLayer)

        ''' <summary>
        ''' When several layers share a queue ID, the first in list order wins. With no match the
        ''' result is Nothing rather than an exception.
        ''' </summary>
        Public Function GetLayer(ByVal queueID As Integer) As StampLayer
            Dim l = (From sl In Layers Where sl.QueueID = queueID)

            If (l.Any()) Then
                Return l.First()
            Else
                Return Nothing
            End If

        End Function

        Public Function ToXML() As String

            ' The element and attribute names here must match those FromXML reads. Booleans are
            ' written as text, for example candelete="true".
            Dim root As XElement = <StampSet>
                                       <Layers><%= From l In Layers Select <Layer queueid=<%= l.QueueID %>>
                                                                               <Stamps><%= From s In l.Stamps Select <Stamp filename=<%= s.LabelFilename %> top=<%= s.Top %> left=<%= s.Left %> width=<%= s.Width %> height=<%= s.Height %> rotation=<%= s.Rotation %> candelete=<%= s.CanDelete %> tooltip=<%= s.Tooltip %>>
                                                                                                                         <Fields><%= From f In s.Fields Select <Field tag=<%= f.Tag %> caption=<%= f.Caption %> value=<%= f.Value %>></Field> %></Fields>
                                                                                                                     </Stamp> %></Stamps>
                                                                           </Layer> %></Layers>
                                   </StampSet>

            Return root.ToString()
        End Function

        Public Sub FromXML(ByVal xml As String)
            ' Malformed XML throws here, before any layer is added.
            Dim x = XElement.Parse(xml)
            ' Descendants finds Layer elements at any depth under Layers, not only direct
            ' children.
            For Each layer In x.Elements("Layers").Descendants("Layer")
                Dim l As New StampLayer
                ' Attribute strings convert implicitly to Integer. A missing attribute yields 0,
                ' and non-numeric text throws.
                l.QueueID = layer.@queueid

                For Each stamp In layer.Elements("Stamps").Descendants("Stamp")

                    Dim s As New LabelStamp()
                    s.LabelFilename = stamp.@filename
                    s.Left = stamp.@left
                    s.Top = stamp.@top
                    s.Width = stamp.@width
                    s.Height = stamp.@height
                    s.Rotation = stamp.@rotation
                    ' An empty or missing attribute gives True. Otherwise the text converts to
                    ' Boolean, so "false" gives False.
                    s.CanDelete = If(stamp.@candelete = "", True, stamp.@candelete)
                    s.Tooltip = stamp.@tooltip

                    For Each field In stamp.Elements("Fields").Descendants("Field")
                        Dim f As New TextStampTag
                        f.Tag = field.@tag
                        f.Caption = field.@caption
                        f.Value = field.@value

                        s.Fields.Add(f)
                    Next

                    l.Stamps.Add(s)
                Next

                ' Layers are appended to the existing list rather than replacing it. Loading the
                ' same XML twice therefore duplicates every layer, and GetLayer returns the first
                ' copy.
                Me.Layers.Add(l)
            Next

        End Sub

    End Class

    Public Class StampStore
        Private _formatter As SoapFormatter

        Public Function GetStampDefinition(ByVal stampID As Integer) As IStamp

            Dim encoded As String = String.Empty

            _formatter = New SoapFormatter()
            Using s As New MemoryStream(System.Text.Encoding.[Default].GetBytes(encoded))
                Return DirectCast(_formatter.Deserialize(s), IStamp)
            End Using
        End Function

        Public Function SaveStampDefinition(ByVal stamp As IStamp, ByVal stampID As Integer) As Object
            _formatter = New SoapFormatter()

            Dim encoded As String
            Using s As New MemoryStream()
                _formatter.Serialize(s, stamp)

                s.Seek(0, SeekOrigin.Begin)

                Using sr As New StreamReader(s)
                    encoded = sr.ReadToEnd()
                End Using
            End Using

            Debug.WriteLine(encoded)

            Return Nothing
        End Function

        ''' <summary>
        ''' Opens every .xml file directly inside the Labels folder under the resource_path option,
        ''' without searching subfolders. A missing folder makes Directory.GetFiles throw.
        ''' </summary>
        Public Function GetLabelStamps() As List(Of LabelDefinition)
            Dim resources As String = modMain.AppOptions.GetOption("resource_path")
            Dim stampsPath As String = Path.Combine(resources, "Labels\")

            Dim stamps As New List(Of LabelDefinition)

            For Each l As String In Directory.GetFiles(stampsPath, "*.xml")
                Dim ld As New LabelDefinition
                ld.Open(l)
                stamps.Add(ld)
            Next


            Return stamps
        End Function

        Public Function GetStampsByTask(ByVal taskID As Integer) As List(Of IStamp)
            Dim stamps As New List(Of IStamp)

            Return stamps
        End Function

        ''' <summary>
        ''' Reads the resource path from a different options source than GetLabelStamps, then opens
        ''' only the files recorded for this user.
        ''' </summary>
        Public Function GetUserLabels(ByVal userID As Integer) As List(Of LabelDefinition)
            Dim resources As String = Utilities.Repository.Options.GetValueFromOptions(Utilities.Keys.Resources.BrateNoResourcePath)
            Dim labelsPath As String = Path.Combine(resources, "Labels")

            ' The query runs when the loop enumerates it, so database errors surface inside the
            ' For Each.
            Dim userStamps = (From s In (New ServerDataDC()).UserStamps
                              Where (s.UserID = userID) = True)

            Dim stamps As New List(Of LabelDefinition)

            For Each st In userStamps
                Dim labelPath As String = Path.Combine(labelsPath, st.Filename)
                ' Records whose file is missing on disk are skipped silently, so the list can be
                ' shorter than the number of records.
                If File.Exists(labelPath) = True Then
                    Dim l As New LabelDefinition()
                    l.Open(labelPath)

                    stamps.Add(l)
                End If
            Next

            Return stamps
        End Function

    End Class
End Namespace
