Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' The legals of a document on the legal-size fee and reception report (the caller's Legal items):
''' one line per legal, its lot and block (or the subdivision alone), city and subdivision, section,
''' township and range where the office uses them, the legal text, and the custom legal fields the
''' office shows under the labels SetCustom1Label..3 give.
''' </summary>
Public Class FeeAndReceptionLegalSubreportLegalSize
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Const LineHeight As Single = 0.1875!
    Protected Const FieldStyle As String = "font-size: 8.25pt; font-family: Tahoma; "
    Protected ReadOnly Detail As New Detail With {.Name = "Detail1", .CanShrink = True}
    Private ReadOnly _customLabels As New List(Of Label)
    Private _left As Single

    Public Sub New(initInfo As FeeAndReceptionLegalsSubreportInitializationInfo)
        MyBase.New()
        AddFirstLine(initInfo)
        Detail.Controls.Add(New TextBox With {.DataField = "Legal", .Left = 0.25!, .Top = LineHeight, .Width = 12.5!, .Height = LineHeight, .Style = FieldStyle, .CanShrink = True})
        _left = 0.25!
        For Each custom In {Tuple.Create(initInfo.ShowCustomLabel1, initInfo.CustomLabel1, "Custom1"), Tuple.Create(initInfo.ShowCustomLabel2, initInfo.CustomLabel2, "Custom2"),
                            Tuple.Create(initInfo.ShowCustomLabel3, initInfo.CustomLabel3, "Custom3")}
            Dim label = AddField(custom.Item2 & ":", custom.Item3, 2 * LineHeight)
            label.Visible = custom.Item1
            Detail.Controls(Detail.Controls.Count - 1).Visible = custom.Item1
            _customLabels.Add(label)
        Next
        Detail.Height = 3 * LineHeight
        PrintWidth = 12.75!
        Sections.Add(Detail)
    End Sub

    ''' <summary>The first line of a legal: lot, block, city and subdivision, section, township and range.</summary>
    Protected Overridable Sub AddFirstLine(initInfo As FeeAndReceptionLegalsSubreportInitializationInfo)
        _left = 0
        If Not initInfo.LegalSubdivisionOnly Then
            AddField("Lot:", "Lot", 0)
            AddField("Blk:", "Block", 0)
            AddField("", "CityName", 0)
        End If
        AddField("Subdivision:", "SubdivisionName", 0, 3.0!)
        If initInfo.UseSectionTownshipRange Then
            AddField("S:", "Section", 0)
            AddField("T:", "Township", 0)
            AddField("R:", "Range", 0)
        End If
    End Sub

    ''' <summary>A field with its caption in front, placed at the next left and moved on by its width.</summary>
    Protected Function AddField(caption As String, dataField As String, top As Single, Optional width As Single = 1.25!) As Label
        Dim captionLabel As New Label With {.Text = caption, .Left = _left, .Top = top, .Width = If(caption = "", 0!, 0.08! * caption.Length + 0.1!), .Height = LineHeight, .Style = FieldStyle}
        Detail.Controls.Add(captionLabel)
        Detail.Controls.Add(New TextBox With {.DataField = dataField, .Left = _left + captionLabel.Width, .Top = top, .Width = width, .Height = LineHeight, .Style = FieldStyle})
        _left += captionLabel.Width + width
        Return captionLabel
    End Function

    Public Sub SetCustom1Label(ByVal label As String)
        _customLabels(0).Text = label & ":"
    End Sub

    Public Sub SetCustom2Label(ByVal label As String)
        _customLabels(1).Text = label & ":"
    End Sub

    Public Sub SetCustom3Label(ByVal label As String)
        _customLabels(2).Text = label & ":"
    End Sub
End Class
End Namespace
