' Declares the controls and two public settings of rptScheduleBx, an ActiveReports section report.
' The labels, text boxes, lines and shapes are held as Friend WithEvents fields, next to a public
' record date and a public show-parties flag. Because the class inherits SectionReport, it is run
' and rendered through the ActiveReports engine. The Imports let members of the
' GrapeCity.ActiveReports namespaces and of BrateNo.Common and BrateNo.LegalUtil be named without
' qualification anywhere in the class. Each control field holds Nothing until a control object is
' assigned to it, and the two public fields keep their language defaults until a caller sets them.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports BrateNo.Common
Imports BrateNo.LegalUtil
Namespace BrateNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class rptScheduleBx
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Every field from here down to txtAddAssessor is Friend WithEvents. Any code in the same
    ''' assembly can read or replace the control, and a method of this class with a Handles clause
    ''' on one of them is hooked up automatically. Assigning a different control to such a field
    ''' moves those handlers to the new object, and renaming a field breaks every Handles clause and
    ''' reference that uses the old name.
    ''' </summary>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line fields carry no text. They draw straight rules between their start and end coordinates,
    ''' so what they add to the page comes only from position, width and style.
    ''' </summary>
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' TextBox controls differ from the Label fields around them: ActiveReports gives them a
    ''' DataField and an OutputFormat, so their content can come from a bound field or from code at
    ''' run time. txtCounty, txtMonth, txtYear and txtSheet are the first of these.
    ''' </summary>
    Friend WithEvents txtCounty As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtMonth As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtYear As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtSheet As GrapeCity.ActiveReports.SectionReportModel.TextBox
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
    ''' txtDate, txtConsideration and txtDocNumber form a group of three text boxes. Each can be
    ''' filled independently, and an empty or Nothing Text simply renders blank rather than raising
    ''' an error.
    ''' </summary>
    Friend WithEvents txtDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtConsideration As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Shape1 through Shape25 are twenty-five Shape fields. Each draws a rectangle, rounded
    ''' rectangle or ellipse according to its Style and carries no text.
    ''' </summary>
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape3 As GrapeCity.ActiveReports.SectionReportModel.Shape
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
    Friend WithEvents Shape19 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape20 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape21 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape22 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape23 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape24 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents Shape25 As GrapeCity.ActiveReports.SectionReportModel.Shape
    ''' <summary>
    ''' Label17 to Label38 continue the numbered Label series, twenty-two fields whose displayed
    ''' wording is whatever their Text property holds.
    ''' </summary>
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' txtLegal2, txtLegal3 and, further down, txtLegal4 are separate text boxes rather than one
    ''' control, so each must be set on its own.
    ''' </summary>
    Friend WithEvents txtLegal2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtLegal3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' lblAttached is a Label placed among the text boxes. Like the other fields, its Text or
    ''' Visible can be changed from any code in the assembly.
    ''' </summary>
    Friend WithEvents lblAttached As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' txtGrantor and txtGrantee are two distinct text boxes, so each can be cleared or hidden
    ''' without affecting the other.
    ''' </summary>
    Friend WithEvents txtGrantor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDocID As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtLegal4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' txtJurisCode through txtAddAssessor are the last text boxes declared. Four of them sit in
    ''' one run, txtAssessorNumber, txtAssessorList, txtMoreAssessor and txtAddAssessor, each set
    ''' independently.
    ''' </summary>
    Friend WithEvents txtJurisCode As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAssessorNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAssessorList As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMoreAssessor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAddAssessor As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' A Public Date field, not a property, so callers assign it directly with no validation. Until
    ''' then it holds the Date default of midnight on 1 January of year 1, which reading code cannot
    ''' tell apart from a real value.
    ''' </summary>
    Public dtRecordDate As Date
    ''' <summary>
    ''' A Public Boolean that defaults to False, so any code reading it sees False until a caller
    ''' explicitly sets it to True.
    ''' </summary>
    Public bShowParties As Boolean

End Class
End Namespace
