' Defines a contract for report definitions built on ActiveReports SectionReport. An
' implementation keeps LayoutData text alongside a Report and converts between them with ToReport
' and FromReport. DefinitionType marks it as a main or sub definition.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports BrateNo.Enums
Imports BrateNo.Common.Contracts

Namespace BrateNo.Classes.ReportDesigner
Public Enum ReportTypes
	MainDefintion
	SubDefinition
End Enum

Public Interface IDefintion
	ReadOnly Property DefinitionType As ReportTypes
	Property LayoutData As String
	Property Report As SectionReport

	Function ToReport() As SectionReport
	Sub FromReport(report As SectionReport)
End Interface
End Namespace
