Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The deed reports of the county recorder for a day or a month: the certificate counting the
''' documents of the deed classes the options name (exempt, full consideration, Schedule A and B),
''' then Schedule A and Schedule B listing theirs; for manufactured homes, the certificate and
''' schedules of the manufactured home classes. They show together in a preview of the main window
''' that owns this dialog.
''' </summary>
Public Class DeedReportsForm

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If Not RecordDate.HasDate Then
            MessageBox.Show("Please enter the record date.", "Deed Reports", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim day = RecordDate.DateOnly.Value
        Dim first = If(chkMonthly.Checked, New Date(day.Year, day.Month, 1), day)
        Dim last = If(chkMonthly.Checked, first.AddMonths(1), day.AddDays(1))
        Dim suffix = If(chkManufacturedHomes.Checked, "_mh", "")
        Dim scheduleA = _Documents("deed_class_a" & suffix, first, last)
        Dim scheduleB = _Documents(If(chkManufacturedHomes.Checked, "deed_class_bmh", "deed_class_bx"), first, last)
        Dim exemptCount = _Documents("deed_class_exempt" & suffix, first, last).Rows.Count
        Dim fullCount = _Documents("deed_class_full" & suffix, first, last).Rows.Count

        Dim reports As New List(Of GrapeCity.ActiveReports.SectionReport)
        If chkManufacturedHomes.Checked Then
            reports.Add(New rptCountyRecorderCertificateMh With {.dtRecordDate = day, .bMonthly = chkMonthly.Checked, .iExemptCount = exemptCount, .iFullCount = fullCount,
                                                                 .iScheduleACount = scheduleA.Rows.Count, .iScheduleBxCount = scheduleB.Rows.Count})
            reports.Add(New rptScheduleAmh With {.DataSource = scheduleA})
            reports.Add(New rptScheduleBmh With {.DataSource = scheduleB, .dtRecordDate = day, .bShowParties = chkShowParties.Checked})
        Else
            reports.Add(New rptCountyRecorderCertificate With {.dtRecordDate = day, .bMonthly = chkMonthly.Checked, .iExemptCount = exemptCount, .iFullCount = fullCount,
                                                               .iScheduleACount = scheduleA.Rows.Count, .iScheduleBxCount = scheduleB.Rows.Count})
            reports.Add(New rptScheduleA With {.DataSource = scheduleA})
            reports.Add(New rptScheduleBx With {.DataSource = scheduleB, .dtRecordDate = day, .bShowParties = chkShowParties.Checked})
        End If
        ' A schedule with no documents of its class is left out.
        frmPreview.ShowReports(Me, "Deed Reports", reports.Where(Function(report) Not (TypeOf report.DataSource Is DataTable AndAlso CType(report.DataSource, DataTable).Rows.Count = 0)))
    End Sub

    ''' <summary>
    ''' The documents recorded in the period under the document class the option names, in number
    ''' order, with what the schedules print: the first grantor and grantee (the grantee's address),
    ''' the instrument's code, the consideration, the first three legals (a note when there are
    ''' more) and the sheet number.
    ''' </summary>
    Private Function _Documents(ByVal classOption As String, ByVal first As Date, ByVal last As Date) As DataTable
        Dim documents As New DataTable
        Dim legals As New DataTable
        Dim classId = Val(AppOptions.GetOption(classOption))
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Using da As New OleDb.OleDbDataAdapter("SELECT Documents.DocID, Documents.DocNumber, Documents.DocumentDate, Documents.RecordDateTime AS recorddatetime, Documents.Consideration, Instruments.Code, " &
                                                   "(SELECT TOP 1 PartyName FROM Parties WHERE Parties.DocID = Documents.DocID AND PartyType = 1 ORDER BY SortOrder) AS Grantor, " &
                                                   "(SELECT TOP 1 PartyID FROM Parties WHERE Parties.DocID = Documents.DocID AND PartyType = 2 ORDER BY SortOrder) AS GranteeID " &
                                                   "FROM Documents INNER JOIN DocClasses ON DocClasses.DocID = Documents.DocID " &
                                                   "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1 LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                                                   "WHERE DocClasses.ClassID = ? AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime < ? ORDER BY Documents.DocNumber", cn)
                da.SelectCommand.Parameters.AddWithValue("@ClassID", classId)
                da.SelectCommand.Parameters.AddWithValue("@From", first)
                da.SelectCommand.Parameters.AddWithValue("@To", last)
                da.Fill(documents)
            End Using
            ' The legals of those documents alone, not the whole table, for each class asked for.
            Using da As New OleDb.OleDbDataAdapter("SELECT Legals.DocID, Legals.Lot, Legals.Block, Legals.Legal, Subdivisions.SubdivisionName FROM Legals LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
                                                   "WHERE Legals.DocID IN (SELECT DocClasses.DocID FROM DocClasses INNER JOIN Documents ON Documents.DocID = DocClasses.DocID WHERE DocClasses.ClassID = ? AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime < ?) ORDER BY Legals.Sort", cn)
                da.SelectCommand.Parameters.AddWithValue("@ClassID", classId)
                da.SelectCommand.Parameters.AddWithValue("@From", first)
                da.SelectCommand.Parameters.AddWithValue("@To", last)
                da.Fill(legals)
            End Using
            For Each column In {"Grantee", "GranteeInfo", "LegalDesc1", "LegalDesc2", "LegalDesc3", "AttachLegal", "Continued"}
                documents.Columns.Add(column)
            Next
            documents.Columns.Add("SheetNumber", GetType(Integer))
            For Each row As DataRow In documents.Rows
                row("SheetNumber") = documents.Rows.IndexOf(row) + 1
                Using cmd As New OleDb.OleDbCommand("SELECT Parties.PartyName, PartyAddresses.Address1, PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip FROM Parties LEFT JOIN PartyAddresses ON PartyAddresses.PartyID = Parties.PartyID WHERE Parties.PartyID = ?", cn)
                    cmd.Parameters.AddWithValue("@PartyID", Val(row("GranteeID") & ""))
                    Using grantee = cmd.ExecuteReader()
                        If grantee.Read() Then
                            row("Grantee") = grantee("PartyName") & ""
                            row("GranteeInfo") = Trim(grantee("Address1") & " " & grantee("City") & " " & grantee("State") & " " & grantee("Zip"))
                        End If
                    End Using
                End Using
                Dim docLegals = legals.Rows.Cast(Of DataRow)().Where(Function(l) Val(l("DocID") & "") = Val(row("DocID") & "")).
                    Select(Function(l) Trim(If(l("Lot") & "" = "", "", "Lot " & l("Lot") & " ") & If(l("Block") & "" = "", "", "Blk " & l("Block") & " ") & l("SubdivisionName") & " " & l("Legal"))).ToList()
                For i = 0 To Math.Min(docLegals.Count, 3) - 1
                    row("LegalDesc" & (i + 1)) = docLegals(i)
                Next
                If docLegals.Count > 3 Then row("AttachLegal") = "See attached for additional legal descriptions"
            Next
        End Using
        Return documents
    End Function

End Class
End Namespace
