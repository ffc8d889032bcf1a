' Holds one stored report layout and its sub-reports, moves it between the database and a live
' SectionReport, and runs, previews or prints it. The layout lives as XML text in _LayoutData:
' FromReport writes that text from a report, and ToReport builds a new report from it. Open finds
' a database record and passes it to LoadDefinition, which copies its fields, opens each
' sub-report and rebuilds _Report. Save writes the fields back, then saves every sub-report under
' the resulting id. Run, Preview and each Print call InjectBindingScript first, so the Detail
' section can give each SubReport control its report from _SubReports.
Imports System.Xml
Imports System.Text
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document
Imports BrateNo.ReportDesigner
Imports BrateNo

Namespace BrateNo.Classes.ReportDesigner
Public Class ReportDefinition
	Implements IDefintion

#Region " Members "

	''' <summary>
	''' Zero means the definition has no database record yet; Save treats any nonzero value as the
	''' id of a record to update.
	''' </summary>
	Private _DefinitionID As Integer
	''' <summary>
	''' Set True by the constructor and False by LoadDefinition; Save does not change it.
	''' </summary>
	Private _IsNew As Boolean
	Private _Name As String = String.Empty
	Private _Description As String
	Private _ReportType As BrateNo.ReportDesigner.ReportTypeEnum
	Private _Report As GrapeCity.ActiveReports.SectionReport
	''' <summary>
	''' XML written by SectionReport.SaveLayout; Save stores exactly this text and ToReport reads it
	''' back.
	''' </summary>
	Private _LayoutData As String
	''' <summary>
	''' Assigned to the report as its DataSource just before every run.
	''' </summary>
	Private _DataSource As System.Collections.IList
	''' <summary>
	''' Collection of sub reports used by this report
	''' </summary>
	Private _SubReports As System.Collections.Generic.List(Of BrateNo.ReportDesigner.ReportSubDefinition)

#End Region

#Region " Properties "

	Public Property DefinitionId() As Integer
		Get
			Return Me._DefinitionID
		End Get
		Set(ByVal value As Integer)
			Me._DefinitionID = value
		End Set
	End Property
	Public Property IsNew() As Boolean
		Get
			Return Me._IsNew
		End Get
		Set(ByVal value As Boolean)
			Me._IsNew = value
		End Set
	End Property
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set(ByVal value As String)
			Me._Name = value
		End Set
	End Property
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set(ByVal value As String)
			Me._Description = value
		End Set
	End Property
	Public Property ReportType() As BrateNo.ReportDesigner.ReportTypeEnum
		Get
			Return Me._ReportType
		End Get
		Set(ByVal value As BrateNo.ReportDesigner.ReportTypeEnum)
			Me._ReportType = value
		End Set
	End Property
	Public Property Report() As GrapeCity.ActiveReports.SectionReport Implements IDefintion.Report
		Get
			Return Me._Report
		End Get
		Set(ByVal value As GrapeCity.ActiveReports.SectionReport)
			Me._Report = value
		End Set
	End Property
	Public Property LayoutData() As String Implements IDefintion.LayoutData
		Get
			Return Me._LayoutData
		End Get
		Set(ByVal value As String)
			Me._LayoutData = value
		End Set
	End Property
	Public Property DataSource() As System.Collections.IList
		Get
			Return Me._DataSource
		End Get
		Set(ByVal value As System.Collections.IList)
			Me._DataSource = value
		End Set
	End Property
	Public Property SubReports() As System.Collections.Generic.List(Of BrateNo.ReportDesigner.ReportSubDefinition)
		Get
			Return Me._SubReports
		End Get
		Set(ByVal value As System.Collections.Generic.List(Of BrateNo.ReportDesigner.ReportSubDefinition))
			Me._SubReports = value
		End Set
	End Property
	Public Property DataKey As Integer

#End Region

#Region " Methods "

	''' <summary>
	''' Builds a blank report with only PageHeader, Detail and PageFooter, in that order, so
	''' Sections(1) is Detail, the index InjectBindingScript checks. FromReport then fills
	''' _LayoutData, so a new definition has a layout before it is saved.
	''' </summary>
	Public Sub New()
		_SubReports = New System.Collections.Generic.List(Of BrateNo.ReportDesigner.ReportSubDefinition)

		'Create report template
		_Report = New GrapeCity.ActiveReports.SectionReport
		_Report.Sections.Clear()
		_Report.Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.PageHeader, "PageHeader")
		_Report.Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.Detail, "Detail")
		_Report.Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.PageFooter, "PageFooter")
		FromReport(_Report)
		_IsNew = True
	End Sub

	''' <summary>
	''' Clearing _SubReports first keeps a second load from adding copies to the sub-reports already
	''' held. Each sub-report is opened by its own id, and then _Report is rebuilt from the loaded
	''' layout, replacing the blank template.
	''' </summary>
	Private Sub LoadDefinition(ByVal def As BrateNo.ReportDefinition)
		With def
			Me._Name = .Name
			Me._Description = .Description
			Me._ReportType = .ReportType
			Me.DefinitionId = .ReportDefinitionID

			Me._LayoutData = .LayoutData
		End With

		Me._SubReports.Clear()

		'Load all sub reports
		For Each sub_def In def.ReportSubDefinitions
			Dim sr As New BrateNo.ReportDesigner.ReportSubDefinition
			sr.Open(sub_def.ReportSubDefinitionID)
			Me.SubReports.Add(sr)
		Next

		Me._Report = Me.ToReport
		Me._IsNew = False
	End Sub

	Public Function Open(ByVal name As String, ByVal type As BrateNo.ReportDesigner.ReportTypeEnum) As Boolean
		Dim def As BrateNo.ReportDefinition
		Using data As New ServerDataDC
			' If several records share the name and type, only the first one returned is loaded.
			def = data.ReportDefinitions.Where(Function(d) d.Name = name And d.ReportType = type).FirstOrDefault
			If def IsNot Nothing Then
				LoadDefinition(def)
			End If
		End Using
		' A failed lookup returns False and leaves every field of this object as it was.
		Return def IsNot Nothing
	End Function
	''' <summary>
	''' Same as the name overload, but matches on id; an id stored under a different report type
	''' also returns False.
	''' </summary>
	Public Function Open(ByVal id As Integer, ByVal type As BrateNo.ReportDesigner.ReportTypeEnum) As Boolean
		Dim def As BrateNo.ReportDefinition
		Using data As New ServerDataDC
			def = data.ReportDefinitions.Where(Function(d) d.ReportDefinitionID = id And d.ReportType = type).FirstOrDefault
			If def IsNot Nothing Then
				LoadDefinition(def)
			End If
		End Using
		Return def IsNot Nothing
	End Function

	''' <summary>
	''' Example: DefinitionId is 0 and a record named "Invoice" of the same type exists. The user is
	''' asked whether to overwrite it. Cancel returns False and writes nothing. OK reuses that
	''' record, queues deletion of its sub-report rows, and then overwrites its fields.
	''' </summary>
	Public Function Save() As Boolean
		Using data As New ServerDataDC

			Dim _newDef As BrateNo.ReportDefinition

			' The layout is taken from _Report only when it is empty. Otherwise the existing
			' _LayoutData is stored as is, so edits made to _Report since the last FromReport are
			' not saved.
			If _LayoutData = "" Then
				FromReport(_Report)
			End If

			' A nonzero id updates that exact record; if it no longer exists, Save returns False
			' before anything is written.
			If DefinitionId <> 0 Then
				Dim def = data.ReportDefinitions.Where(Function(d) d.ReportDefinitionID = Me.DefinitionId).FirstOrDefault

				If def IsNot Nothing Then
					_newDef = def
				Else
					Return False
				End If
			Else
				Dim _def = data.ReportDefinitions.Where(Function(d) d.Name = _Name And d.ReportType = _ReportType).ToList

				If _def.Any = True Then
					Dim _result As DialogResult = MessageBox.Show("A report with the title """ & _Name & """ already exists." & Environment.NewLine & "Would you like to overwrite it?", "Report Exists", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

					If _result = Windows.Forms.DialogResult.Cancel Then
						Return False
					Else
						_newDef = _def.First

						'Remove all subreports
						Dim subs As List(Of ReportSubDefinition) = data.ReportSubDefinitions.Where(Function(rsd) rsd.ReportDefinitionID = _newDef.ReportDefinitionID).ToList

						' These deletions are only queued; they go to the database with the field
						' update at SubmitChanges below.
						For Each sr In subs
							data.ReportSubDefinitions.DeleteOnSubmit(sr)
						Next
					End If
				Else
					_newDef = New BrateNo.ReportDefinition
					' The new record is only queued here and is sent by SubmitChanges.
					data.ReportDefinitions.InsertOnSubmit(_newDef)
				End If
			End If

			With _newDef
				.Name = Me._Name
				.Description = Me._Description
				.ReportType = Me._ReportType
				.LayoutData = Me._LayoutData

			End With

			data.SubmitChanges()

			' The id is read only after SubmitChanges, so sub-reports of a newly inserted record
			' receive its key.
			Me.DefinitionId = _newDef.ReportDefinitionID

			'Save the sub reports
			For Each s In Me._SubReports
				' Each sub-report is tied to this definition's id and then saves itself outside
				' this context's SubmitChanges.
				s.ReportDefinitionID = Me.DefinitionId
				s.Save()
			Next

		End Using

		Return True
	End Function
	''' <summary>
	''' Returns True on success; every failure is thrown as an exception. The duplicate check skips
	''' this definition's own id, so re-saving under an unchanged name passes.
	''' </summary>
	Private Function ValidLayout() As Boolean
		Using data As New ServerDataDC
			If _Name.Trim = "" Then
				Throw New Exception("Can't save a report without a name")
			ElseIf _ReportType = ReportTypeEnum.Undefined Then
				Throw New Exception("Report type not specified")
			Else
				Dim existingReport As BrateNo.ReportDefinition = data.ReportDefinitions.Where(Function(d) d.ReportDefinitionID <> Me.DefinitionId And d.Name = Me._Name And d.ReportType = Me._ReportType).FirstOrDefault

				If existingReport IsNot Nothing Then
					Throw New Exception("A report with that name already exists")
				End If
				Return True
			End If
		End Using
	End Function

	''' <summary>
	''' Preview the report.
	''' </summary>
	''' <returns>preview window with generated report</returns>
	''' <remarks></remarks>
	Public Function Preview() As frmPreview
		Dim rpt As New GrapeCity.ActiveReports.SectionReport
		'Inject the script manually for reader
		InjectBindingScript()

		' The report just created is discarded; the preview runs the shared _Report instance
		' itself, which now carries the injected script.
		rpt = _Report
		rpt.DataSource = Me._DataSource

		Try
			' Any exception from running or showing the preview shows the message below and
			' returns Nothing.
			rpt.Run()
			Dim myView As New frmPreview
			myView.arView.Document = rpt.Document
			myView.MdiParent = MainForm
			myView.Text = Me.Name
			myView.Show()
			' Scripts are reset only after the document has been rendered and handed to the
			' viewer.
			rpt.ResetScripts()
			Return myView
		Catch ex As Exception
			MessageBox.Show("This report does not support preview.", "Cannot Preview", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Print the generated report to default printer
	''' </summary>
	''' <returns></returns>
	Public Function Print() As Boolean
		Dim rpt As New GrapeCity.ActiveReports.SectionReport
		'Inject the script manually for reader
		InjectBindingScript()
		rpt = _Report

		rpt.DataSource = Me._DataSource
		rpt.Run()
		' The first Print flag is True here and in the copies overload, and False in the
		' named-printer overload; that is the only difference between the Print calls.
		rpt.Document.Print(True, True)
		rpt.ResetScripts()

	End Function
	Public Function Print(ByVal copies As Integer) As Boolean
		Dim rpt As New GrapeCity.ActiveReports.SectionReport
		'Inject the script manually for reader
		InjectBindingScript()

		rpt = _Report
		rpt.DataSource = Me._DataSource
		' The copy count is set on the document's printer before Run.
		rpt.Document.Printer.PrinterSettings.Copies = copies
		rpt.Run()
		rpt.Document.Print(True, True)
		rpt.ResetScripts()

	End Function
	Public Function Print(ByVal printer As String, ByVal copies As Integer)
		Dim rpt As New GrapeCity.ActiveReports.SectionReport
		'Inject the script manually for reader
		InjectBindingScript()

		rpt = _Report
		' Printer name and copy count are both set before the report runs.
		rpt.Document.Printer.PrinterName = printer
		rpt.Document.Printer.PrinterSettings.Copies = copies
		rpt.DataSource = Me._DataSource
		rpt.Run()
		rpt.Document.Print(False, True)
		rpt.ResetScripts()

	End Function

	''' <summary>
	''' Runs the report, setting up it's data source.
	''' </summary>
	''' <returns>the running 'Report' object</returns>
	''' <remarks></remarks>
	Overloads Function Run() As GrapeCity.ActiveReports.SectionReport
		' Unlike Preview and Print, Run does not call ResetScripts, and it returns the shared
		' _Report instance itself.
		InjectBindingScript()
		Dim rpt As GrapeCity.ActiveReports.SectionReport = Me._Report
		rpt.DataSource = Me._DataSource
		rpt.Run()

		Return rpt
	End Function

	'Converts the report layout to an actual ActiveReports object
	Function ToReport() As GrapeCity.ActiveReports.SectionReport Implements IDefintion.ToReport
		' Builds a new report from _LayoutData; it does not modify _Report. A Nothing layout makes
		' the StringReader constructor throw ArgumentNullException.
		Dim rpt As New GrapeCity.ActiveReports.SectionReport

		Dim reader As New IO.StringReader(Me._LayoutData)

		Using layoutReader As XmlReader = XmlReader.Create(reader)
			rpt.LoadLayout(layoutReader)
		End Using

		' The string reader is disposed only after the XmlReader using it has been closed.
		reader.Dispose()

		Return rpt
	End Function

	''' <summary>
	''' Replaces _LayoutData with the given report's layout; _Report itself is left unchanged.
	''' </summary>
	Sub FromReport(ByVal report As GrapeCity.ActiveReports.SectionReport) Implements IDefintion.FromReport
		Dim builder As New System.Text.StringBuilder

		' Ending the Using closes the writer, which flushes the XML into builder before ToString
		' reads it.
		Using writer As XmlWriter = XmlWriter.Create(builder)
			report.SaveLayout(writer)
		End Using

		Me._LayoutData = builder.ToString
	End Sub

	''' <summary>
	''' Any exception is swallowed, so a failure leaves the report with its previous script.
	''' </summary>
	Sub InjectBindingScript()
		Try
			Me._Report.ScriptLanguage = "VB.NET"

			Dim reportList As New Dictionary(Of String, Object)

			' Looks only in the section at index 1, which is Detail in the constructor's template.
			Dim hasAlternateLegalPlacementPageBreak As Boolean = _Report.Sections(1).Controls.Cast(Of GrapeCity.ActiveReports.SectionReportModel.ARControl).Any(Function(control) control.Name.Equals("AlternateLegalPlacementPageBreak", StringComparison.OrdinalIgnoreCase))

			'Give the report the data on all the attached sub reports
			For Each sub_def In Me._SubReports
				' Dictionary.Add throws on a repeated sub-report name; the empty catch then skips
				' the rest, so no new script is set.
				reportList.Add(sub_def.Name, sub_def.Report)
			Next

			' The ReportList item is copied into the script's reports variable in
			' ActiveReport_ReportStart.
			Me._Report.AddNamedItem("ReportList", reportList)

			Dim script As New Text.StringBuilder

			script.AppendLine("Dim reports As New Dictionary(Of String, Object)")
			script.AppendLine()
			script.AppendLine("Sub ActiveReport_ReportStart")
			script.AppendLine("" & vbTab & "")
			script.AppendLine("" & vbTab & "reports = ReportList")
			script.AppendLine("" & vbTab & "")
			script.AppendLine("End Sub")

			script.AppendLine("")

			script.AppendLine("Sub Detail_Format")
			script.AppendLine()
			script.AppendLine("" & vbTab & "Dim ctl as Object")
			script.AppendLine()
			' For each SubReport control in Detail, the generated script looks up a report by the
			' control's ReportName and binds it to the control's DataField. Example: a control
			' with ReportName "Lines" and DataField "Items" gets reports("Lines") with DataMember
			' "Items".
			script.AppendLine("" & vbTab & "For Each ctl In rpt.Sections(""Detail"").Controls")
			script.AppendLine("" & vbTab & vbTab & "If GetType(GrapeCity.ActiveReports.SectionReportModel.SubReport).IsAssignableFrom(ctl.GetType) Then")
			script.AppendLine("" & vbTab & vbTab & vbTab & "Dim subRpt as GrapeCity.ActiveReports.SectionReportModel.SubReport")
			script.AppendLine("" & vbTab & vbTab & vbTab & "Dim report as GrapeCity.ActiveReports.SectionReport")
			script.AppendLine()
			script.AppendLine("" & vbTab & vbTab & vbTab & "subRpt = CType(ctl, GrapeCity.ActiveReports.SectionReportModel.SubReport)")
			script.AppendLine()
			script.AppendLine("" & vbTab & vbTab & vbTab & "report = CType(reports(subRpt.ReportName), GrapeCity.ActiveReports.SectionReport)")
			script.AppendLine("" & vbTab & vbTab & vbTab & "report.DataMember = subRpt.DataField")
			script.AppendLine()
			script.AppendLine("" & vbTab & vbTab & vbTab & "subRpt.Report = report")
			script.AppendLine("" & vbTab & vbTab & "End If")
			script.AppendLine("" & vbTab & "Next")

			' These lines are added only when the control exists, because they reference it by
			' name. The inner Try ignores a missing AlternateLegalPlacement field.
			If hasAlternateLegalPlacementPageBreak Then
				script.AppendLine()
				script.AppendLine("Try")
				script.AppendLine("Me.AlternateLegalPlacementPageBreak.Enabled = rpt.Fields(""AlternateLegalPlacement"").Value")
				script.AppendLine("Catch")
				script.AppendLine()
				script.AppendLine("End Try")

			End If

			script.AppendLine("End Sub")

			Me._Report.Script = script.ToString
		Catch ex As Exception

		End Try
	End Sub
#End Region

	''' <summary>
	''' Always returns MainDefintion for this type.
	''' </summary>
	Public ReadOnly Property DefinitionType() As ReportTypes Implements IDefintion.DefinitionType
		Get
			Return ReportTypes.MainDefintion
		End Get
	End Property
End Class

End Namespace
