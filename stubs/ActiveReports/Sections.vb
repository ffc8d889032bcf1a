' Stand-in for the ActiveReports report sections (GrapeCity.ActiveReports.SectionReportModel:
' ReportHeader/Footer, PageHeader/Footer, GroupHeader/Footer, Detail), their control collections,
' and the report's Fields: each section raises Format, BeforePrint and AfterPrint and lays its
' visible controls out into a band of page items.
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.SectionReportModel

    ''' <summary>A horizontal band of the report holding controls.</summary>
    Public MustInherit Class Section
        Implements System.ComponentModel.ISupportInitialize

        Public Property Name As String = ""
        Public Property Height As Single = 0.25!
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property BackColor As Color = Color.Empty
        Public Property NewPage As NewPage = NewPage.None
        Public Property ColumnCount As Integer = 1
        Public Property ColumnSpacing As Single
        Public Property ColumnLayout As Boolean = True
        Public Property Tag As Object
        Public ReadOnly Property Controls As New ControlCollection

        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler
        Public Event AfterPrint As EventHandler

        Public MustOverride ReadOnly Property Type As SectionType

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnBeforePrint()
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Lays the visible controls out; a control that grows or shrinks moves the controls below
        ''' it, and the section grows to hold them (or shrinks to them with CanShrink).
        ''' </summary>
        Friend Function Render(ByVal report As SectionReport) As Band
            Dim band As New Band
            If Not BackColor.IsEmpty AndAlso BackColor.A > 0 Then band.Items.Add(New ShapeItem With {.BackColor = BackColor, .LineColor = Color.Transparent})
            Dim moves As New List(Of KeyValuePair(Of Single, Single))   ' original bottom, shift below it
            Dim bottom As Single = 0
            For Each c In Controls.OrderBy(Function(x) x.Top).ToList()
                If Not c.Visible Then Continue For
                ' A page header or footer keeps its height: a control placed below it doesn't print.
                If (TypeOf Me Is PageHeader OrElse TypeOf Me Is PageFooter) AndAlso c.Top > Height Then Continue For
                Dim top = c.Top
                Dim shift = moves.Where(Function(m) m.Key <= top + 0.001!).OrderBy(Function(m) m.Key).Select(Function(m) m.Value).LastOrDefault()
                Dim items As New List(Of PageItem)
                Dim h = c.Layout(report, items)
                For Each i In items
                    band.Items.Add(If(shift = 0, i, i.Moved(0, shift)))
                Next
                ' A line is drawn between its points (its Top and Height are not kept with them): it moves nothing.
                If Math.Abs(h - c.Height) > 0.001! AndAlso Not TypeOf c Is Line Then moves.Add(New KeyValuePair(Of Single, Single)(c.Top + c.Height, shift + h - c.Height))
                bottom = Math.Max(bottom, top + shift + h)
            Next
            band.Height = Height
            If CanGrow AndAlso bottom > band.Height Then band.Height = bottom
            If CanShrink AndAlso bottom < band.Height Then band.Height = bottom
            If band.Items.Count > 0 AndAlso TypeOf band.Items(0) Is ShapeItem AndAlso DirectCast(band.Items(0), ShapeItem).LineColor = Color.Transparent Then
                band.Items(0).Bounds = New RectangleF(0, 0, report.PrintWidth, band.Height)
            End If
            Return band
        End Function
    End Class

    Public Class Detail
        Inherits Section
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.Detail
            End Get
        End Property

        ''' <summary>Bookmarks of the printed rows (kept; the plain viewer has no bookmark pane).</summary>
        Public ReadOnly Property Bookmarks As New List(Of String)

        Public Sub AddBookmark(ByVal label As String)
            Bookmarks.Add(label)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.PageHeader
            End Get
        End Property
    End Class

    Public Class PageFooter
        Inherits Section
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.PageFooter
            End Get
        End Property
    End Class

    Public Class ReportHeader
        Inherits Section
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.ReportHeader
            End Get
        End Property
    End Class

    Public Class ReportFooter
        Inherits Section
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.ReportFooter
            End Get
        End Property
    End Class

    ''' <summary>Starts a group: a new group begins where the value of DataField changes.</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
        Public Property RepeatStyle As RepeatStyle = RepeatStyle.None
        Public Property GroupKeepTogether As GroupKeepTogether = GroupKeepTogether.None
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.GroupHeader
            End Get
        End Property
    End Class

    Public Class GroupFooter
        Inherits Section
        Public Property PrintAtBottom As Boolean
        Public Overrides ReadOnly Property Type As SectionType
            Get
                Return SectionType.GroupFooter
            End Get
        End Property
    End Class

    ''' <summary>The sections of a report in print order.</summary>
    Public Class Sections
        Inherits System.Collections.ObjectModel.Collection(Of Section)

        ''' <summary>Adds a new empty section of the type, named name.</summary>
        Public Overloads Function Add(ByVal type As SectionType, ByVal name As String) As Section
            Dim s As Section
            Select Case type
                Case SectionType.ReportHeader : s = New ReportHeader
                Case SectionType.ReportFooter : s = New ReportFooter
                Case SectionType.PageHeader : s = New PageHeader
                Case SectionType.PageFooter : s = New PageFooter
                Case SectionType.GroupHeader : s = New GroupHeader
                Case SectionType.GroupFooter : s = New GroupFooter
                Case Else : s = New Detail
            End Select
            s.Name = name
            Add(s)
            Return s
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Section
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>The controls of a section.</summary>
    Public Class ControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of ARControl)

        Public Sub AddRange(ByVal controls As ARControl())
            For Each c In controls
                Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ARControl
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>A laid-out section (or a whole sub report): its height and items, from its top-left corner.</summary>
    Friend Class Band
        Public Height As Single
        Public Items As New List(Of PageItem)
    End Class

End Namespace

Namespace GrapeCity.ActiveReports

    ''' <summary>A data field of the current record, or a calculated field the report sets.</summary>
    Public Class Field
        Public Property Name As String
        Public Property Value As Object
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>The report's fields: those of the data source, filled for each record, and the added ones.</summary>
    Public Class FieldCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, Field)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As Field) As String
            Return item.Name
        End Function

        ''' <summary>The field called name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Field
            Get
                If Contains(name) Then Return MyBase.Item(name)
                Return Nothing
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As Field
            If Contains(name) Then Return MyBase.Item(name)
            Dim f As New Field(name)
            MyBase.Add(f)
            Return f
        End Function
    End Class

End Namespace
