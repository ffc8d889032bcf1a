' Stand-in for the ActiveReports shared types: border and padding settings, page settings and the
' enumerations the report designer files set (GrapeCity.ActiveReports namespaces).
Imports System.Drawing.Printing

Namespace GrapeCity.ActiveReports

    Public Enum BorderLineStyle
        None
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
        [Double]
        ThickSolid
    End Enum

    ''' <summary>The four edges of a control's border; an edge is drawn when its style is not None.</summary>
    Public Class Border
        Public Property TopColor As Color = Color.Black
        Public Property TopStyle As BorderLineStyle = BorderLineStyle.None
        Public Property BottomColor As Color = Color.Black
        Public Property BottomStyle As BorderLineStyle = BorderLineStyle.None
        Public Property LeftColor As Color = Color.Black
        Public Property LeftStyle As BorderLineStyle = BorderLineStyle.None
        Public Property RightColor As Color = Color.Black
        Public Property RightStyle As BorderLineStyle = BorderLineStyle.None
    End Class

    ''' <summary>Inner spacing of a text control, in points.</summary>
    Public Structure PaddingEx
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public Shared Widening Operator CType(ByVal p As System.Windows.Forms.Padding) As PaddingEx
            Return New PaddingEx(p.Left, p.Top, p.Right, p.Bottom)
        End Operator
    End Structure

    ''' <summary>Page margins in inches.</summary>
    Public Class Margins
        Public Property Top As Single = 1.0!
        Public Property Bottom As Single = 1.0!
        Public Property Left As Single = 1.0!
        Public Property Right As Single = 1.0!
    End Class

    ''' <summary>Paper size (inches), orientation and margins of a report.</summary>
    Public Class PageSettings
        Public Property PaperWidth As Single = 8.5!
        Public Property PaperHeight As Single = 11.0!
        Public Property Orientation As Document.Section.PageOrientation = Document.Section.PageOrientation.Default
        Public Property Margins As New Margins
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property DefaultPaperSize As Boolean = True
        Public Property PaperName As String = ""
        Public Property MirrorMargins As Boolean
        Public Property Gutter As Single

        ''' <summary>Page size in inches after orientation.</summary>
        Friend ReadOnly Property PageSize As SizeF
            Get
                Dim w = PaperWidth, h = PaperHeight
                If Orientation = Document.Section.PageOrientation.Landscape AndAlso w < h Then Return New SizeF(h, w)
                Return New SizeF(w, h)
            End Get
        End Property
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Controls

    ''' <summary>Corner radii of a rounded shape, in inches or percent as the designer gave them.</summary>
    Public Class CornersRadius
        Public Property [Default] As Single
        Public Property TopLeft As Single?
        Public Property TopRight As Single?
        Public Property BottomLeft As Single?
        Public Property BottomRight As Single?
        Public Sub New(ByVal radius As Single)
            [Default] = radius
        End Sub
        Public Sub New(ByVal topLeft As Single?, ByVal topRight As Single?, ByVal bottomLeft As Single?, ByVal bottomRight As Single?)
            Me.TopLeft = topLeft : Me.TopRight = topRight : Me.BottomLeft = bottomLeft : Me.BottomRight = bottomRight
            [Default] = If(topLeft, 0)
        End Sub
        Public Sub New(ByVal radius As Single, ByVal topLeft As Single?, ByVal topRight As Single?, ByVal bottomLeft As Single?, ByVal bottomRight As Single?)
            Me.New(topLeft, topRight, bottomLeft, bottomRight)
            [Default] = radius
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum TextAlignment
        Left
        Center
        Right
        Justify
        Far = Right
    End Enum

    Public Enum VerticalTextAlignment
        Top
        Middle
        Bottom
    End Enum

    Public Enum PageOrientation
        [Default]
        Portrait
        Landscape
    End Enum

    Public Enum SectionType
        ReportHeader
        ReportFooter
        PageHeader
        PageFooter
        GroupHeader
        GroupFooter
        Detail
    End Enum

End Namespace

Namespace GrapeCity.ActiveReports.SectionReportModel

    Public Enum SummaryType
        None
        GrandTotal
        SubTotal
        PageTotal
        PageCount
    End Enum

    Public Enum SummaryRunning
        None
        Group
        All
    End Enum

    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Min
        Max
        DSum
        DCount
    End Enum

    Public Enum SizeModes
        Clip
        Stretch
        Zoom
    End Enum

    Public Enum GroupKeepTogether
        None
        FirstDetail
        All
    End Enum

    Public Enum RepeatStyle
        None
        OnPage
        OnColumn
        OnPageIncludeNoDetail
        All
    End Enum

    Public Enum NewPage
        None
        Before
        After
        BeforeAfter
    End Enum

End Namespace
