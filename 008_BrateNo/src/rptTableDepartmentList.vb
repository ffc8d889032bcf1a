Namespace BrateNo
''' <summary>
''' The instrument types each department records, by department. Inactive instruments are left
''' out unless includeInactive is set; with eRecordedOnly only those that can be eRecorded are listed.
''' </summary>
Public Class rptTableDepartmentList

    Private ReadOnly _includeInactive As Boolean
    Private ReadOnly _eRecordedOnly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>The eRecording switch comes first here, the other way round from the other instrument lists.</summary>
    Public Sub New(ByVal eRecordedOnly As Boolean, ByVal includeInactive As Boolean)
        Me.New()
        _eRecordedOnly = eRecordedOnly
        _includeInactive = includeInactive
    End Sub

    Private Sub rptTableDepartmentList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        DataSource = rptTableInstrument.GetInstrumentData("SELECT Departments.DeptName, Instruments.Name, Instruments.Code, CASE WHEN Instruments.Active = 1 THEN 'Yes' ELSE 'No' END AS ActiveText" &
                                                          " FROM Departments INNER JOIN DeptInstruments ON Departments.DeptID = DeptInstruments.DeptID" &
                                                          " INNER JOIN Instruments ON DeptInstruments.InstrumentID = Instruments.InstrumentID" &
                                                          " WHERE (? = 1 OR Instruments.Active = 1) AND (? = 0 OR Instruments.eRecord = 1)" &
                                                          " ORDER BY Departments.DeptName, Instruments.Name", _includeInactive, _eRecordedOnly)
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Line1.Visible = True
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
