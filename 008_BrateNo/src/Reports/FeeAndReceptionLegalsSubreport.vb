Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' The legal descriptions of a document as the fee and reception and land transfer reports list them
''' under it: one line per legal (lot, block, city and subdivision, with section, township and range
''' when the office uses them, or the subdivision alone), its legal text, and the custom legal fields
''' the office shows, under their labels.
''' </summary>
Public Class FeeAndReceptionLegalsSubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Const LineHeight As Single = 0.1875!
    Private Const FieldStyle As String = "font-size: 8.25pt; font-family: Tahoma; "

    Private ReadOnly _detail As New Detail With {.Name = "Detail1", .CanShrink = True}

    Public Sub New(initInfo As FeeAndReceptionLegalsSubreportInitializationInfo)
        MyBase.New()
        Dim left As Single = 0!
        If initInfo.LegalSubdivisionOnly Then
            _AddField("Subdivision: ", "SubdivisionName", left, 0!, 3.5!)
        Else
            _AddField("Lot: ", "Lot", left, 0!, 0.75!)
            _AddField("Blk: ", "Block", left, 0!, 0.75!)
            _AddField("", "CityName", left, 0!, 1.5!)
            _AddField("", "SubdivisionName", left, 0!, 2!)
            If initInfo.UseSectionTownshipRange Then
                _AddField("S: ", "Sec", left, 0!, 0.6!)
                _AddField("T: ", "Twp", left, 0!, 0.6!)
                _AddField("R: ", "Rge", left, 0!, 0.6!)
            End If
        End If
        Dim legal As New TextBox With {.Name = "txtLegal", .DataField = "Legal", .Left = 0.25!, .Top = LineHeight, .Width = 7!, .Height = LineHeight,
                                       .Style = FieldStyle, .CanGrow = True, .CanShrink = True}
        _detail.Controls.Add(legal)
        Dim customLeft As Single = 0.25!
        If initInfo.ShowCustomLabel1 Then _AddField(initInfo.CustomLabel1 & ": ", "Custom1", customLeft, 2 * LineHeight, 2.25!)
        If initInfo.ShowCustomLabel2 Then _AddField(initInfo.CustomLabel2 & ": ", "Custom2", customLeft, 2 * LineHeight, 2.25!)
        If initInfo.ShowCustomLabel3 Then _AddField(initInfo.CustomLabel3 & ": ", "Custom3", customLeft, 2 * LineHeight, 2.25!)
        _detail.Height = If(initInfo.ShowCustomLabel1 OrElse initInfo.ShowCustomLabel2 OrElse initInfo.ShowCustomLabel3, 3 * LineHeight, 2 * LineHeight)
        MasterReport = False
        PrintWidth = 7.375!
        Sections.Add(_detail)
    End Sub

    ''' <summary>
    ''' A field with its caption in front, placed at left and moved on by its width.
    ''' </summary>
    Private Sub _AddField(caption As String, dataField As String, ByRef left As Single, top As Single, width As Single)
        Dim captionWidth As Single = If(caption = "", 0!, 0.06! * caption.Length + 0.05!)
        If captionWidth > 0 Then
            _detail.Controls.Add(New Label With {.Name = "lbl" & dataField, .Text = caption, .Left = left, .Top = top, .Width = captionWidth, .Height = LineHeight, .Style = FieldStyle})
        End If
        _detail.Controls.Add(New TextBox With {.Name = "txt" & dataField, .DataField = dataField, .Left = left + captionWidth, .Top = top, .Width = width, .Height = LineHeight, .Style = FieldStyle})
        left += captionWidth + width
    End Sub

End Class
End Namespace
