' Declares the fields of an ActiveReports section report: its Label, Shape, Line and TextBox
' controls, plus two public settings a caller can assign on an instance. Labels, Shapes and Lines
' are static drawing elements. The TextBox fields are the controls whose content can come from
' data fields or be set by code at run time. Every control is a Friend WithEvents field, so code
' in the same assembly can reach it directly, and any method declaring Handles on it is wired to
' whichever object the field currently holds. Partial lets other Partial declarations of
' rptScheduleBmh in this namespace and assembly merge with this one into a single type.
Namespace BrateNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class rptScheduleBmh
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' These declarations fix only each control's type and name, not its position, text or size.
    ''' Each field stays Nothing until an instance is assigned to it, and reading a member through
    ''' it before then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Shape3 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' txtCode is the first TextBox field. Unlike an ActiveReports Label, a TextBox can take a
    ''' DataField binding and an output format. Renaming the field changes the identifier that every
    ''' reference in the assembly and every Handles clause must use.
    ''' </summary>
    Friend WithEvents txtCode As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line controls draw a straight rule between two points and, like the Shape fields, hold no
    ''' data. Assigning a different Line object to one of these WithEvents fields moves any
    ''' Handles-bound methods to the new object.
    ''' </summary>
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' txtDate, txtConsideration and txtDocNumber are Friend TextBoxes, so code in the same project
    ''' can write their Text or bind them. Nothing in these declarations links txtDate to
    ''' dtRecordDate.
    ''' </summary>
    Friend WithEvents txtDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtConsideration As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Shape4 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape5 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape6 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape7 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape8 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape9 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape10 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape11 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape12 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape13 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape14 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape15 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape16 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape17 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape18 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape20 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape21 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape22 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape23 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape24 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape25 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Shape19 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The remaining TextBox fields follow the same rule. Their content depends entirely on
    ''' whatever data source or code fills them, because the declarations here set only type and
    ''' name.
    ''' </summary>
    Friend WithEvents txtGrantor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtJurisCode As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAssessorNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAssessorList As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMoreAssessor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAddAssessor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label160 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label161 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This is a public instance field, not a property, so assigning it raises no event and runs no
    ''' validation. Until a caller sets it, it holds the Date default, DateTime.MinValue. Each
    ''' report instance keeps its own copy.
    ''' </summary>
    Public dtRecordDate As Date
    ''' <summary>
    ''' Defaults to False on every new instance. Because it is a plain public field, it can be
    ''' changed at any time, and code reading it sees only the value assigned before that read.
    ''' </summary>
    Public bShowParties As Boolean
End Class
End Namespace
