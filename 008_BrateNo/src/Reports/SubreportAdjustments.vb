' Lays out the adjustment rows of a subreport placed in an rptFNRReceipts parent. ReportStart
' copies the parent's memo and shading switches and picks the date-time format before any row is
' formatted. Detail_Format then reads the DataSource list through _currentRow, one item per detail
' pass, setting the void label, the memo fields and the row shading.
Imports BrateNo.Common
Imports BrateNo.Common.Reports
Imports BrateNo.AlbeTec.ApplicationInformation
Imports System.Drawing.Printing

Namespace BrateNo.Reports
Public Class SubreportAdjustments

    Dim _showMemo As Boolean
    Dim _doShading As Boolean
    ''' <summary>
    ''' Index of the next DataSource item to format; it advances once per detail pass and is never
    ''' reset here.
    ''' </summary>
    Dim _currentRow As Integer
    Private ReadOnly _initializationInfo As InitializationInfo.AdjustmentSubreportInitializationInfo
    Sub New(initializationInfo As InitializationInfo.AdjustmentSubreportInitializationInfo)
        MyBase.New()

        Me.PageHeader = Nothing
        Me.GroupHeader1 = Nothing
        Me.Detail = Nothing
        Me.GroupFooter1 = Nothing
        Me.PageFooter = Nothing

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _initializationInfo = initializationInfo

    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal eArgs As System.EventArgs) Handles Detail.Format

        ' Past the list's end, the row's labels are left as they were and the counter stops
        ' advancing.
        If CType(DataSource, List(Of POCO.AdjustmentReportItem)).Count > _currentRow Then
            Dim row = CType(DataSource, List(Of POCO.AdjustmentReportItem))(_currentRow)

            LabelVoid.Visible = row.IsReceiptVoided

            If _showMemo And Not String.IsNullOrWhiteSpace(row.Memo) Then
                TextBoxMemo.Visible = True
                lblMemo.Visible = True
            Else
                TextBoxMemo.Visible = False
                lblMemo.Visible = False
            End If


            _currentRow += 1
        End If

        If _doShading Then
            ' Uses the counter after it has been incremented: the first row makes it 1 (odd,
            ' white), and the second makes it 2 (even, gray).
            If _currentRow / 2 = Int(_currentRow / 2) Then
                Me.Detail.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Me.Detail.BackColor = Color.White
            End If

        Else
            Line1.Visible = True
        End If

    End Sub

    Private Sub SubreportAdjustments_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim parentReport = CType(Me.ParentReport, rptFNRReceipts)
        _showMemo = parentReport.ShowMemo
        _doShading = parentReport.DoShading

        ' The long format adds seconds.
        If _initializationInfo.UseLongTimeFormat Then
            TextBoxReceiptDateTime.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBoxReceiptDateTime.OutputFormat = "M/d/yyyy h:mm tt"
        End If
    End Sub

End Class
End Namespace
