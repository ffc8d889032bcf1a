' Stand-in for the older DataDynamics.ActiveReports names (ActiveReport and its sections and
' controls) that the DALDADEX export report is written against; they run on the same engine as the
' GrapeCity.ActiveReports types.
Imports GR = GrapeCity.ActiveReports

Namespace DataDynamics.ActiveReports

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

    Public Enum TextAlignment
        Left
        Center
        Right
        Justify
    End Enum

    Public Enum SizeModes
        Clip
        Stretch
        Zoom
    End Enum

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

    ''' <summary>A control of this older model; the designer lists them as ARControl arrays.</summary>
    Public Interface ARControl
    End Interface

    Public Class ActiveReport
        Inherits GR.SectionReport
    End Class

    ''' <summary>The controls of a section of this older model, kept in the section itself.</summary>
    Public Class ControlCollection
        Private ReadOnly _section As GR.SectionReportModel.Section

        Friend Sub New(ByVal section As GR.SectionReportModel.Section)
            _section = section
        End Sub

        Public Sub AddRange(ByVal controls As ARControl())
            For Each c In controls
                _section.Controls.Add(DirectCast(c, GR.SectionReportModel.ARControl))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _section.Controls.Count
            End Get
        End Property
    End Class

    Public Class PageHeader
        Inherits GR.SectionReportModel.PageHeader
        Public Shadows ReadOnly Property Controls As ControlCollection = New ControlCollection(Me)
    End Class

    Public Class Detail
        Inherits GR.SectionReportModel.Detail
        Public Shadows ReadOnly Property Controls As ControlCollection = New ControlCollection(Me)
    End Class

    Public Class PageFooter
        Inherits GR.SectionReportModel.PageFooter
        Public Shadows ReadOnly Property Controls As ControlCollection = New ControlCollection(Me)
    End Class

    Public Class Label
        Inherits GR.SectionReportModel.Label
        Implements ARControl
    End Class

    Public Class TextBox
        Inherits GR.SectionReportModel.TextBox
        Implements ARControl
    End Class

    Public Class Line
        Inherits GR.SectionReportModel.Line
        Implements ARControl
    End Class

    Public Class Picture
        Inherits GR.SectionReportModel.Picture
        Implements ARControl
    End Class

End Namespace
