' Builds a party lookup listing report. PrepareReport reads every PartyLookup row, ordered by
' PartyName, into a two-column in-memory table, binds it as the data source, and sets the header
' labels and margins. During rendering, a row counter alternates detail shading and the footer
' builds a page caption.
Imports GrapeCity.ActiveReports

Namespace BrateNo
Partial Public Class rptPartyLookupList
    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Built at print time from the two page fields, giving for example "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private mRow As Integer = 0

    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1

        ' Even rows give matching values and are shaded grey; row 3 gives 1.5 against 1 and stays
        ' white.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = Color.White
        End If
    End Sub

    Public Sub PrepareReport()
        Dim lConx As New System.Data.OleDb.OleDbConnection
        Dim lCmd As New System.Data.OleDb.OleDbCommand
        Const lSQL As String = "SELECT * FROM PartyLookup ORDER BY PartyName"
        Dim lor As System.Data.OleDb.OleDbDataReader = Nothing
        Dim lTable As New DataTable
        Dim lRow As DataRow
        With lTable.Columns
            .Add("PartyName")
            .Add("PartyCode")
        End With
        lConx.ConnectionString = DBConStr
        Try
        lConx.Open()
        lCmd.Connection = lConx
        lCmd.CommandText = SQLCompat(lSQL)
        lor = lCmd.ExecuteReader
        Do While lor.Read
            lRow = lTable.NewRow
            ' Appending "" turns DBNull values into empty strings.
            lRow("PartyName") = lor("PartyName") & ""
            lRow("PartyCode") = lor("PartyCode") & ""
            lTable.Rows.Add(lRow)
        Loop
        Finally
        ' The reader is still Nothing if Open or ExecuteReader failed.
        If lor IsNot Nothing Then lor.Close()
        lCmd.Dispose()
        lConx.Close()
        lConx.Dispose()
        End Try
        Me.DataSource = lTable

        Me.lblCountyName.Text = AppOptions.GetOption("county_name")
        Me.lblDate.Text = Format(Now, "Long Date")
        Me.lblTime.Text = Format(Now, "Short Time")
        With Me.PageSettings.Margins
            .Top = 0.5
            .Bottom = 0.5
            .Left = 0.5
            .Right = 0.5
        End With
    End Sub
End Class
End Namespace
