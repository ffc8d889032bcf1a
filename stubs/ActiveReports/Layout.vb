' Stand-in for the ActiveReports layout files (SectionReport.SaveLayout/LoadLayout): the page
' settings, sections and controls of a report, written as XML with their plain-valued properties.
Imports System.Reflection
Imports System.Xml
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    Friend Module ReportLayout

        Private Function Plain(ByVal t As Type) As Boolean
            Return t Is GetType(String) OrElse t Is GetType(Single) OrElse t Is GetType(Boolean) OrElse t Is GetType(Integer) OrElse t.IsEnum
        End Function

        Private Function Props(ByVal t As Type) As IEnumerable(Of PropertyInfo)
            Return t.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 AndAlso Plain(p.PropertyType))
        End Function

        Private Sub WriteProps(ByVal w As XmlWriter, ByVal o As Object)
            For Each p In Props(o.GetType())
                Dim v = p.GetValue(o, Nothing)
                If v IsNot Nothing Then w.WriteAttributeString(p.Name, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            Next
        End Sub

        Private Sub ReadProps(ByVal r As XmlReader, ByVal o As Object)
            For Each p In Props(o.GetType())
                Dim s = r.GetAttribute(p.Name)
                If s Is Nothing Then Continue For
                Dim v As Object = If(p.PropertyType.IsEnum, [Enum].Parse(p.PropertyType, s), Convert.ChangeType(s, p.PropertyType, Globalization.CultureInfo.InvariantCulture))
                p.SetValue(o, v, Nothing)
            Next
        End Sub

        ''' <summary>
        ''' Only PrintWidth, page settings, styles, sections and controls are written here; the
        ''' report's Script is not saved or read back, while the library's layout keeps the script
        ''' with the report.
        ''' </summary>
        Public Sub Save(ByVal report As SectionReport, ByVal w As XmlWriter)
            w.WriteStartElement("ActiveReportsLayout")
            w.WriteAttributeString("PrintWidth", report.PrintWidth.ToString(Globalization.CultureInfo.InvariantCulture))
            w.WriteStartElement("PageSettings")
            WriteProps(w, report.PageSettings)
            WriteProps(w, report.PageSettings.Margins)
            w.WriteEndElement()
            For Each rule In report.StyleSheet
                w.WriteStartElement("Style")
                WriteProps(w, rule)
                w.WriteEndElement()
            Next
            For Each s In report.Sections
                w.WriteStartElement("Section")
                w.WriteAttributeString("Type", s.GetType().Name)
                WriteProps(w, s)
                For Each c In s.Controls
                    w.WriteStartElement("Control")
                    w.WriteAttributeString("Type", c.GetType().Name)
                    WriteProps(w, c)
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Sub

        Public Sub Load(ByVal report As SectionReport, ByVal r As XmlReader)
            report.Sections.Clear()
            report.StyleSheet.Clear()
            Dim section As Section = Nothing
            While r.Read()
                If r.NodeType <> XmlNodeType.Element Then Continue While
                Select Case r.Name
                    Case "ActiveReportsLayout"
                        Dim pw = r.GetAttribute("PrintWidth")
                        If pw IsNot Nothing Then report.PrintWidth = Single.Parse(pw, Globalization.CultureInfo.InvariantCulture)
                    Case "PageSettings"
                        ReadProps(r, report.PageSettings)
                        ReadProps(r, report.PageSettings.Margins)
                    Case "Style"
                        Dim rule As New DDCssLib.StyleSheetRule("", "")
                        ReadProps(r, rule)
                        report.StyleSheet.Add(rule)
                    Case "Section"
                        section = DirectCast(Activator.CreateInstance(GetType(Section).Assembly.GetType(GetType(Section).Namespace & "." & r.GetAttribute("Type"), True)), Section)
                        ReadProps(r, section)
                        report.Sections.Add(section)
                    Case "Control"
                        Dim c = DirectCast(Activator.CreateInstance(GetType(ARControl).Assembly.GetType(GetType(ARControl).Namespace & "." & r.GetAttribute("Type"), True)), ARControl)
                        ReadProps(r, c)
                        section.Controls.Add(c)
                End Select
            End While
        End Sub
    End Module

End Namespace
