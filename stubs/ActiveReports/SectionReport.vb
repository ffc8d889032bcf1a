' Stand-in for the ActiveReports section report (GrapeCity.ActiveReports.SectionReport): the base
' class of the program's reports. Run walks the report as the engine does: ReportStart,
' DataInitialize, the data source's records (DataTable, DataView, DataSet with DataMember, data reader, list of rows or
' objects) or, with no data source, FetchData until EOF; group breaks where a group header's
' DataField changes; each section's Format, BeforePrint and AfterPrint; summaries; sub reports;
' and lays the sections out on pages in Document.Pages.
Imports System.ComponentModel
Imports System.Data
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    Public Class SectionReport
        Inherits Component
        Implements ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            ''' <summary>Set by a FetchData handler: True when there are no more records.</summary>
            Public Property EOF As Boolean
        End Class

        Public Delegate Sub FetchEventHandler(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public Event ReportStart As EventHandler
        Public Event ReportEnd As EventHandler
        Public Event DataInitialize As EventHandler
        Public Event FetchData As FetchEventHandler
        Public Event NoData As EventHandler
        Public Event PageStart As EventHandler
        Public Event PageEnd As EventHandler
        Public Event DataSourceChanged As EventHandler

        Private _dataSource As Object

        Public ReadOnly Property Sections As New Sections
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property StyleSheet As New DDCssLib.StyleSheet
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property Document As New SectionDocument
        Public Property DataMember As String = ""
        Public Property ParentReport As SectionReport
        ''' <summary>Width of the printed area in inches.</summary>
        Public Property PrintWidth As Single = 6.5!
        Public Property MasterReport As Boolean = True
        Public Property Name As String = ""
        Public Property UserData As Object
        ''' <summary>Script text kept with the layout; this engine runs the report's own event handlers only.</summary>
        Public Property Script As String = ""
        Public Property ScriptLanguage As String = "VB.NET"
        Private ReadOnly _namedItems As New Dictionary(Of String, Object)

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Objects a script refers to by name.</summary>
        Public Sub AddNamedItem(ByVal name As String, ByVal item As Object)
            _namedItems(name) = item
        End Sub

        Public Sub ResetScripts()
            Script = ""
            _namedItems.Clear()
        End Sub

#Region " Running "

        Private _output As Output
        Private _pageNumber As Integer

        ''' <summary>Runs the report into Document.Pages.</summary>
        Public Sub Run()
            Run(False)
        End Sub

        Public Sub Run(ByVal syncDocument As Boolean)
            Document.Pages.Clear()
            _pageNumber = 0
            Dim pages As New PageOutput(Me)
            _output = pages
            Try
                Walk()
                pages.Finish()
                PageCountText.Fill(Document.Pages)
            Finally
                _output = Nothing
            End Try
        End Sub

        ''' <summary>Runs the report as a sub report, stacking its sections in a band width inches wide.</summary>
        Friend Function RunAsSubReport(ByVal width As Single) As Band
            Dim stack As New StackOutput
            _output = stack
            Try
                Walk()
            Finally
                _output = Nothing
            End Try
            Return stack.Band
        End Function

        ''' <summary>The number of the page being filled.</summary>
        Public ReadOnly Property PageNumber As Integer
            Get
                Return CurrentPage
            End Get
        End Property

        ''' <summary>The page being filled, counted from 1 (a sub report counts its parent's).</summary>
        Friend ReadOnly Property CurrentPage As Integer
            Get
                If ParentReport IsNot Nothing AndAlso _output IsNot Nothing AndAlso TypeOf _output Is StackOutput Then Return ParentReport.CurrentPage
                Return _pageNumber
            End Get
        End Property

        Private Sub Walk()
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            ' DataInitialize comes before the data source is opened: a report may set it there.
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Dim names As List(Of String) = Nothing
            Dim records = DataRows.Read(_dataSource, DataMember, names)
            If names IsNot Nothing Then
                For Each n In names
                    Fields.Add(n)
                Next
            End If

            Dim headers = Sections.OfType(Of GroupHeader)().ToList()
            Dim footers = Sections.OfType(Of GroupFooter)().Reverse().ToList()
            Dim summaries = Sections.SelectMany(Function(s) s.Controls.OfType(Of TextBox)().Select(Function(t) New KeyValuePair(Of Section, TextBox)(s, t))) _
                                    .Where(Function(p) p.Value.IsSummary).ToList()
            For Each p In summaries
                p.Value.ResetSummary()
            Next

            PrintSection(Sections.OfType(Of ReportHeader)().FirstOrDefault())
            Dim prevKeys As Object() = Nothing
            Dim index = 0
            Dim any = False
            Do
                Dim e As New FetchEventArgs
                Dim keys As Object()
                Dim level As Integer
                If records IsNot Nothing Then
                    If index >= records.Count Then Exit Do
                    Dim rec = records(index)
                    keys = headers.Select(Function(h) KeyOf(h, rec)).ToArray()
                    level = If(any, FirstChange(prevKeys, keys), 0)
                    If any Then CloseGroups(headers, footers, level)
                    For Each f In Fields
                        Dim v As Object = Nothing
                        If rec.TryGetValue(f.Name, v) Then f.Value = v
                    Next
                    e.EOF = False
                    RaiseEvent FetchData(Me, e)
                    If e.EOF Then Exit Do
                Else
                    e.EOF = True
                    RaiseEvent FetchData(Me, e)
                    If e.EOF Then Exit Do
                    keys = headers.Select(Function(h) KeyOf(h, Nothing)).ToArray()
                    level = If(any, FirstChange(prevKeys, keys), 0)
                    If any Then CloseGroups(headers, footers, level)
                End If
                For i = level To headers.Count - 1
                    For Each p In summaries
                        If p.Value.SummaryType = SummaryType.GrandTotal AndAlso p.Value.SummaryRunning <> SummaryRunning.Group Then Continue For
                        If p.Value.SummaryType = SummaryType.PageTotal Then Continue For
                        If GroupOf(p.Key, p.Value, headers, footers) Is headers(i) Then p.Value.ResetSummary()
                    Next
                    PrintSection(headers(i))
                    If _output IsNot Nothing Then _output.OpenGroup(i, headers(i))
                Next
                For Each p In summaries
                    Dim tb = p.Value
                    Dim f = Fields(FieldName(tb.DataField))
                    Dim d = If(String.IsNullOrEmpty(tb.DistinctField), Nothing, Fields(tb.DistinctField))
                    tb.Accumulate(If(f Is Nothing, Nothing, f.Value), If(d Is Nothing, Nothing, d.Value))
                Next
                PrintSection(Sections.OfType(Of Detail)().FirstOrDefault())
                prevKeys = keys
                any = True
                index += 1
            Loop
            If any Then
                CloseGroups(headers, footers, 0)
            ElseIf records Is Nothing Then
                ' Unbound with nothing fetched: the detail prints once.
                PrintSection(Sections.OfType(Of Detail)().FirstOrDefault())
            Else
                RaiseEvent NoData(Me, EventArgs.Empty)
            End If
            PrintSection(Sections.OfType(Of ReportFooter)().FirstOrDefault())
            FlushRow()
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Private Sub CloseGroups(ByVal headers As List(Of GroupHeader), ByVal footers As List(Of GroupFooter), ByVal level As Integer)
            For i = headers.Count - 1 To level Step -1
                If i < footers.Count Then PrintSection(footers(i))
                If _output IsNot Nothing Then _output.CloseGroup(i)
            Next
        End Sub

        Private Function KeyOf(ByVal h As GroupHeader, ByVal rec As IDictionary(Of String, Object)) As Object
            If String.IsNullOrEmpty(h.DataField) Then Return Nothing
            Dim v As Object = Nothing
            If rec IsNot Nothing AndAlso rec.TryGetValue(FieldName(h.DataField), v) Then Return v
            Dim f = Fields(FieldName(h.DataField))
            Return If(f Is Nothing, Nothing, f.Value)
        End Function

        Private Shared Function FirstChange(ByVal a As Object(), ByVal b As Object()) As Integer
            For i = 0 To b.Length - 1
                If Not Object.Equals(a(i), b(i)) Then Return i
            Next
            Return b.Length
        End Function

        Private Shared Function FieldName(ByVal dataField As String) As String
            Return If(dataField, "").TrimStart("="c).Trim()
        End Function

        ''' <summary>The group a summary belongs to: its SummaryGroup, else the group whose header or footer holds it.</summary>
        Private Shared Function GroupOf(ByVal s As Section, ByVal tb As TextBox, ByVal headers As List(Of GroupHeader), ByVal footers As List(Of GroupFooter)) As GroupHeader
            If Not String.IsNullOrEmpty(tb.SummaryGroup) Then Return headers.FirstOrDefault(Function(h) String.Equals(h.Name, tb.SummaryGroup, StringComparison.OrdinalIgnoreCase))
            If TypeOf s Is GroupHeader Then Return DirectCast(s, GroupHeader)
            Dim i = footers.IndexOf(TryCast(s, GroupFooter))
            If i >= 0 AndAlso i < headers.Count Then Return headers(i)
            Return headers.LastOrDefault()
        End Function

        ''' <summary>Binds, formats and lays out one section, and hands it to the output.</summary>
        Friend Sub PrintSection(ByVal s As Section)
            If s Is Nothing OrElse _output Is Nothing Then Return
            Dim columns = If(TypeOf s Is Detail, s.ColumnCount, 1)
            If columns <= 1 Then FlushRow()
            PrepareSection(s)
            s.OnFormat()
            If Not s.Visible Then Return
            If (s.NewPage = NewPage.Before OrElse s.NewPage = NewPage.BeforeAfter) Then FlushRow() : _output.BreakPage()
            Dim band = s.Render(Me)
            If _row Is Nothing Then _output.MakeRoom(band.Height)
            PreparePageNumbers(s)
            s.OnBeforePrint()
            band = s.Render(Me)
            ClearSubReports(s)
            If columns > 1 Then
                ' Details in columns: a row takes ColumnCount details side by side, left to right.
                If _row Is Nothing Then _row = New List(Of Band)
                _row.Add(band)
                _rowSection = s
                If _row.Count >= columns Then FlushRow()
            Else
                _output.Place(band)
            End If
            s.OnAfterPrint()
            If (s.NewPage = NewPage.After OrElse s.NewPage = NewPage.BeforeAfter) Then FlushRow() : _output.BreakPage()
        End Sub

        Private _row As List(Of Band)
        Private _rowSection As Section

        ''' <summary>Places the details gathered for the current row of columns.</summary>
        Private Sub FlushRow()
            If _row Is Nothing Then Return
            Dim s = _rowSection
            Dim width = (PrintWidth - s.ColumnSpacing * (s.ColumnCount - 1)) / s.ColumnCount
            Dim combined As New Band
            For i = 0 To _row.Count - 1
                For Each item In _row(i).Items
                    combined.Items.Add(item.Moved(i * (width + s.ColumnSpacing), 0))
                Next
                combined.Height = Math.Max(combined.Height, _row(i).Height)
            Next
            _row = Nothing
            _output.Place(combined)
        End Sub

        ''' <summary>Prints a page header or footer (no page handling of its own).</summary>
        Friend Function PrintPageSection(ByVal s As Section) As Band
            If s Is Nothing Then Return Nothing
            PrepareSection(s)
            s.OnFormat()
            If Not s.Visible Then Return Nothing
            s.Render(Me)
            s.OnBeforePrint()
            Dim band = s.Render(Me)
            ClearSubReports(s)
            s.OnAfterPrint()
            Return band
        End Function

        Private Sub PrepareSection(ByVal s As Section)
            For Each c In s.Controls
                Dim tb = TryCast(c, TextBox)
                If tb IsNot Nothing AndAlso tb.IsSummary Then
                    tb.Value = tb.SummaryValue()
                ElseIf tb IsNot Nothing AndAlso tb.SummaryType = SummaryType.PageCount Then
                    ' set in PreparePageNumbers
                ElseIf Not String.IsNullOrEmpty(c.DataField) Then
                    Dim f = Fields(FieldName(c.DataField))
                    If f IsNot Nothing Then c.Bind(f.Value)
                End If
            Next
            PreparePageNumbers(s)
        End Sub

        Private Sub PreparePageNumbers(ByVal s As Section)
            For Each tb In s.Controls.OfType(Of TextBox)()
                If tb.SummaryType = SummaryType.PageCount Then
                    tb.Text = If(tb.SummaryRunning = SummaryRunning.None, PageCountText.Mark, Math.Max(1, CurrentPage).ToString())
                End If
            Next
        End Sub

        Private Shared Sub ClearSubReports(ByVal s As Section)
            For Each sr In s.Controls.OfType(Of SubReport)()
                sr.Content = Nothing
            Next
        End Sub

        Friend Sub OnPageStart()
            _pageNumber += 1
            For Each tb In Sections.SelectMany(Function(s) s.Controls.OfType(Of TextBox)()).Where(Function(t) t.SummaryType = SummaryType.PageTotal)
                tb.ResetSummary()
            Next
            RaiseEvent PageStart(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnPageEnd()
            RaiseEvent PageEnd(Me, EventArgs.Empty)
        End Sub

#End Region

#Region " Outputs "

        ''' <summary>Where printed sections go: pages, or a sub report's band.</summary>
        Private MustInherit Class Output
            Public MustOverride Sub MakeRoom(ByVal height As Single)
            Public MustOverride Sub Place(ByVal band As Band)
            Public Overridable Sub BreakPage()
            End Sub
            Public Overridable Sub OpenGroup(ByVal level As Integer, ByVal header As GroupHeader)
            End Sub
            Public Overridable Sub CloseGroup(ByVal level As Integer)
            End Sub
        End Class

        Private Class StackOutput
            Inherits Output
            Public ReadOnly Band As New Band

            Public Overrides Sub MakeRoom(ByVal height As Single)
            End Sub

            Public Overrides Sub Place(ByVal b As Band)
                For Each i In b.Items
                    If TypeOf i Is BreakItem Then Continue For
                    Band.Items.Add(i.Moved(0, Band.Height))
                Next
                Band.Height += b.Height
            End Sub
        End Class

        ''' <summary>Fills pages: page header at the top, page footer at the bottom, sections between.</summary>
        Private Class PageOutput
            Inherits Output
            Private ReadOnly _r As SectionReport
            Private ReadOnly _size As SizeF
            Private _page As Page
            Private _y, _top, _limit As Single
            Private ReadOnly _open As New SortedDictionary(Of Integer, GroupHeader)

            Public Sub New(ByVal r As SectionReport)
                _r = r
                _size = r.PageSettings.PageSize
            End Sub

            Private ReadOnly Property Margins As Margins
                Get
                    Return _r.PageSettings.Margins
                End Get
            End Property

            Private Sub StartPage()
                _page = New Page(_size)
                _r.Document.Pages.Add(_page)
                _r.OnPageStart()
                _y = Margins.Top
                Dim footer = _r.Sections.OfType(Of PageFooter)().FirstOrDefault()
                _limit = _size.Height - Margins.Bottom - If(footer IsNot Nothing AndAlso footer.Visible, footer.Height, 0)
                Dim header = _r.PrintPageSection(_r.Sections.OfType(Of PageHeader)().FirstOrDefault())
                If header IsNot Nothing Then Put(header.Items, header.Height)
                For Each g In _open.Values.Where(Function(h) h.RepeatStyle <> RepeatStyle.None AndAlso h.Visible).ToList()
                    Dim b = g.Render(_r)
                    Put(b.Items, b.Height)
                Next
                _top = _y
            End Sub

            Private Sub EndPage()
                Dim footer = _r.PrintPageSection(_r.Sections.OfType(Of PageFooter)().FirstOrDefault())
                If footer IsNot Nothing Then
                    _y = _size.Height - Margins.Bottom - footer.Height
                    Put(footer.Items, footer.Height)
                End If
                _r.OnPageEnd()
                _page = Nothing
            End Sub

            Private Sub Put(ByVal items As List(Of PageItem), ByVal height As Single)
                For Each i In items
                    If TypeOf i Is BreakItem Then Continue For
                    _page.Items.Add(i.Moved(Margins.Left, _y))
                Next
                _y += height
            End Sub

            Public Overrides Sub MakeRoom(ByVal height As Single)
                If _page Is Nothing Then StartPage()
                If _y + height > _limit + 0.001! AndAlso _y > _top + 0.001! Then
                    EndPage()
                    StartPage()
                End If
            End Sub

            Public Overrides Sub BreakPage()
                If _page IsNot Nothing AndAlso _y > _top + 0.001! Then
                    EndPage()
                    StartPage()
                End If
            End Sub

            Public Overrides Sub Place(ByVal band As Band)
                Place(band.Items, band.Height)
            End Sub

            ''' <summary>Puts a band on the page; what falls past the page end or a page break goes on the next page.</summary>
            Private Overloads Sub Place(ByVal items As List(Of PageItem), ByVal height As Single)
                If _page Is Nothing Then StartPage()
                Dim cut = items.OfType(Of BreakItem)().Where(Function(b) b.Bounds.Top > 0.001!).Select(Function(b) b.Bounds.Top).DefaultIfEmpty(Single.MaxValue).Min()
                If height > _limit - _y AndAlso _limit - _y > 0.01! Then cut = Math.Min(cut, _limit - _y)
                If cut >= height Then
                    Put(items, height)
                    Return
                End If
                Put(items.Where(Function(i) i.Bounds.Top < cut).ToList(), cut)
                Dim rest = items.Where(Function(i) i.Bounds.Top >= cut AndAlso Not (TypeOf i Is BreakItem AndAlso i.Bounds.Top <= cut + 0.001!)) _
                                .Select(Function(i) i.Moved(0, -cut)).ToList()
                EndPage()
                StartPage()
                Place(rest, height - cut)
            End Sub

            Public Overrides Sub OpenGroup(ByVal level As Integer, ByVal header As GroupHeader)
                _open(level) = header
            End Sub

            Public Overrides Sub CloseGroup(ByVal level As Integer)
                _open.Remove(level)
            End Sub

            Public Sub Finish()
                If _page Is Nothing Then StartPage()
                EndPage()
            End Sub
        End Class

#End Region

#Region " Layout "

        ''' <summary>Writes the report's layout (page settings, sections and their controls) as XML.</summary>
        Public Sub SaveLayout(ByVal writer As Xml.XmlWriter)
            ReportLayout.Save(Me, writer)
        End Sub

        ''' <summary>Reads a layout written by SaveLayout, replacing the sections.</summary>
        Public Sub LoadLayout(ByVal reader As Xml.XmlReader)
            ReportLayout.Load(Me, reader)
        End Sub

#End Region

    End Class

    ''' <summary>Reads a data source into records of field name and value.</summary>
    Friend Module DataRows

        Public Function Read(ByVal source As Object, ByVal member As String, ByRef names As List(Of String)) As List(Of IDictionary(Of String, Object))
            names = New List(Of String)
            If source Is Nothing Then Return Nothing
            If TypeOf source Is DataSet Then
                Dim ds = DirectCast(source, DataSet)
                If ds.Tables.Count = 0 Then Return New List(Of IDictionary(Of String, Object))
                source = If(String.IsNullOrEmpty(member) OrElse Not ds.Tables.Contains(member), ds.Tables(0), ds.Tables(member))
            End If
            If TypeOf source Is DataTable Then source = DirectCast(source, DataTable).DefaultView
            Dim list As New List(Of IDictionary(Of String, Object))
            If TypeOf source Is DataView Then
                Dim dv = DirectCast(source, DataView)
                For Each c As DataColumn In dv.Table.Columns
                    names.Add(c.ColumnName)
                Next
                For Each rv As DataRowView In dv
                    list.Add(FromRow(rv.Row))
                Next
                Return list
            End If
            If TypeOf source Is IDataReader Then
                Dim rd = DirectCast(source, IDataReader)
                For i = 0 To rd.FieldCount - 1
                    names.Add(rd.GetName(i))
                Next
                While rd.Read()
                    Dim rec As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i = 0 To rd.FieldCount - 1
                        rec(rd.GetName(i)) = rd.GetValue(i)
                    Next
                    list.Add(rec)
                End While
                Return list
            End If
            Dim items As IEnumerable = If(TypeOf source Is IEnumerable AndAlso Not TypeOf source Is String, DirectCast(source, IEnumerable), {source})
            Dim props As Reflection.PropertyInfo() = Nothing
            For Each o In items
                If TypeOf o Is DataRow Then
                    Dim row = DirectCast(o, DataRow)
                    If names.Count = 0 Then names.AddRange(row.Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
                    list.Add(FromRow(row))
                ElseIf TypeOf o Is DataRowView Then
                    Dim row = DirectCast(o, DataRowView).Row
                    If names.Count = 0 Then names.AddRange(row.Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
                    list.Add(FromRow(row))
                ElseIf o IsNot Nothing Then
                    props = o.GetType().GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Where(Function(p) p.CanRead AndAlso p.GetIndexParameters().Length = 0).ToArray()
                    For Each p In props
                        If Not names.Contains(p.Name) Then names.Add(p.Name)
                    Next
                    Dim rec As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For Each p In props
                        Try
                            rec(p.Name) = p.GetValue(o, Nothing)
                        Catch ex As Reflection.TargetInvocationException
                            rec(p.Name) = Nothing
                        End Try
                    Next
                    list.Add(rec)
                End If
            Next
            Return list
        End Function

        Private Function FromRow(ByVal row As DataRow) As IDictionary(Of String, Object)
            Dim rec As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each c As DataColumn In row.Table.Columns
                rec(c.ColumnName) = row(c)
            Next
            Return rec
        End Function
    End Module

End Namespace
