' Keeps a SectionReport's layout as XML text captured at construction and rebuilds a new
' SectionReport from that text each time GetReport or ToReport is called.
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class ReportStorage

    Public Sub New(ByVal report As SectionReport)
        FromReport(report)
    End Sub

    Public Function GetReport() As SectionReport
        Return ToReport()
    End Function
     Public Function ToReport() As SectionReport
        Dim ret As New SectionReport

        Dim reader As New IO.StringReader(_layoutData)
        Using rdr = Xml.XmlReader.Create(reader)
            ret.LoadLayout(rdr)
        End Using
        reader.Dispose()
        Return ret
    End Function

     ''' <summary>
     ''' A later call replaces the stored layout; edits to the original report are not seen until
     ''' this runs again.
     ''' </summary>
     Public Sub FromReport(ByVal report As SectionReport)
        Dim sBuilder As New System.Text.StringBuilder
        Using wr = System.Xml.XmlWriter.Create(sBuilder)
            report.SaveLayout(wr)
        End Using
        _layoutData = sBuilder.ToString()
    End Sub
    Private _layoutData As String

End Class
End Namespace
