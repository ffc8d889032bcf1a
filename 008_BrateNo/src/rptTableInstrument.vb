Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' The instrument types with their code and party captions. Inactive instruments are left out
''' unless includeInactive is set; with eRecordedOnly only those that can be eRecorded are listed.
''' </summary>
Public Class rptTableInstrument

    ''' <summary>
    ''' Both switches are read-only and set only by the two-argument constructor. The parameterless
    ''' one leaves both False, which lists only active instruments whatever their eRecord value.
    ''' </summary>
    Private ReadOnly _includeInactive As Boolean
    Private ReadOnly _eRecordedOnly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal includeInactive As Boolean, ByVal eRecordedOnly As Boolean)
        Me.New()
        _includeInactive = includeInactive
        _eRecordedOnly = eRecordedOnly
    End Sub

    Private Sub rptTableInstrument_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The query runs at ReportStart, so the switches in force are the ones given when the
        ' report was built.
        DataSource = GetInstrumentData("SELECT Name, Code, Party1, Party2, CASE WHEN Active = 1 THEN 'Yes' ELSE 'No' END AS ActiveText FROM Instruments" &
                                       " WHERE (? = 1 OR Active = 1) AND (? = 0 OR eRecord = 1) ORDER BY Name", _includeInactive, _eRecordedOnly)
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Line1.Visible = True
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    ''' <summary>Runs the instrument query with the two switches as its parameters.</summary>
    Friend Shared Function GetInstrumentData(ByVal sql As String, ByVal includeInactive As Boolean, ByVal eRecordedOnly As Boolean) As DataTable
        Dim data As New DataTable
        ' The filled DataTable holds its rows itself, so it stays usable after Using closes the
        ' connection.
        Using conn As New OleDbConnection(DBConStr), cmd As New OleDbCommand(sql, conn), adapter As New OleDbDataAdapter(cmd)
            ' OleDb binds parameters by position, not by name, so they must be added in the order
            ' of the "?" marks in sql: include-inactive first, then eRecorded-only. For example,
            ' with includeInactive False and eRecordedOnly True the filter reads (0 = 1 OR Active
            ' = 1) AND (1 = 0 OR eRecord = 1).
            cmd.Parameters.AddWithValue("@IncludeInactive", If(includeInactive, 1, 0))
            cmd.Parameters.AddWithValue("@ERecordedOnly", If(eRecordedOnly, 1, 0))
            conn.Open()
            adapter.Fill(data)
        End Using
        Return data
    End Function
End Class
End Namespace
