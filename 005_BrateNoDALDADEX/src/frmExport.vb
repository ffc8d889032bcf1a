' Runs a dialog that exports documents through the Exporter object assigned to the form and
' records when the export ran. On load it reads the county ID, prompting with frmOptions if none
' is stored. It then reads the last-export timestamp from the Options table and the saved
' settings, and picks a date scope. The Export button validates the form, locks the controls and
' calls ExportToDALDADEX, which passes a document set to Exporter.DoExport, moves the last-export
' marker and saves settings; the same button then turns into a Report button. GetDocsOld and
' AddRelated build a keyed Collection of document IDs from the chosen scope plus directly related
' documents. Exporter must be assigned before the form loads, because Load reads options from it
' straight away.
Imports System.Data.OleDb
Imports BrateNo.Utilities

Friend Class frmExport

    Friend Property Exporter() As Exporter
        Get
            Return mExporter
        End Get
        Set(ByVal value As Exporter)
            mExporter = value
        End Set
    End Property
    Private mExporter As Exporter
    Private bHasExported As Boolean
    ''' <summary>
    ''' Holds the parsed last-export time; it is meaningful only while bHasExported is True,
    ''' otherwise it keeps the Date default.
    ''' </summary>
    Private dtLastExport As Date

    Friend iCountyID As Int32

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sCountyID As String = mExporter.GetOption("daldadex_countyid")
        ' Val reads leading digits and yields 0 for empty or non-numeric text, so a missing option
        ' and "abc" both fall into the prompt below; "12abc" gives 12.
        iCountyID = Val(sCountyID)

        If iCountyID = 0 Then
            Dim frm As New frmOptions
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                iCountyID = Val(frm.txtCountyID.Text)
                mExporter.SetOption("daldadex_countyid", iCountyID)
            Else
                ' A cancelled options dialog leaves the form usable only for closing, but the
                ' loading steps below still run.
                Me.DisableFormComponents()
            End If
        End If

        ' The form starts collapsed at 288 pixels. When nothing has been exported yet, it expands
        ' to 554, hides the advanced link and disables the since-last-export choice, since there
        ' is no date to measure from.
        Me.SetFormMode(False)
        Me.LoadLastExport()
        Me.LoadSettings()

        If bHasExported Then
            radSinceLastExport.Checked = True
        Else
            radEntireDB.Checked = True
            radSinceLastExport.Enabled = False
            Me.SetFormMode(True)
        End If
    End Sub

    Sub LoadLastExport()
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim Value As String

        cn.ConnectionString = mExporter.ConnectionString
        cn.Open()

        cmd.Connection = cn
        cmd.CommandText = "SELECT OptionValue FROM Options WHERE OptionKey = 'last_daldadex_export'"
        ' ExecuteScalar gives Nothing when no row matches. Concatenating with "" turns that, or a
        ' DBNull, into "", so IsDate fails and the form treats it as never exported.
        Value = CStr(cmd.ExecuteScalar & "")

        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        If IsDate(Value) Then
            bHasExported = True
            Me.dtLastExport = CDate(Value)
        Else
            bHasExported = False
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' The button caption acts as a two-state switch: the first successful click exports, and
        ' every later click prints the report.
        If btnExport.Text = "Export" Then
            If ValidateForm() Then
                Me.Cursor = Cursors.WaitCursor
                ' Every setting is locked during the export; a failed export gives each its state back.
                Dim locked As Control() = {btnExport, btnCancel, btnBrowse, txtPath, linkAdvanced, radSinceLastExport, radEntireDB, radRange,
                                           FromDatePicker, ToDatePicker, ValidatedDatePicker, chkIncludeDocNotes, chkPublish, chkBurnAnnotations, chkZipExport}
                ' The Enabled state of each control is snapshot in the same order as the array, so
                ' the Catch block can restore each one by index.
                Dim wasEnabled = locked.Select(Function(c) c.Enabled).ToList()
                For Each c In locked
                    c.Enabled = False
                Next
                pbMain.Visible = True
                Try
                    Me.ExportToDALDADEX()
                Catch
                    For i = 0 To locked.Length - 1
                        locked(i).Enabled = wasEnabled(i)
                    Next
                    Me.Cursor = Cursors.Default
                    ' The exception is rethrown after the UI is restored, so the caller still sees
                    ' the failure. On success, only Close and Report are re-enabled.
                    Throw
                End Try
                btnCancel.Text = "Close"
                btnCancel.Enabled = True
                btnExport.Text = "Report..."
                btnExport.Enabled = True

                Me.Cursor = Cursors.Default
            End If
        ElseIf btnExport.Text = "Report..." Then
            ShowReport()
        End If
    End Sub

    Sub ShowReport()
        Dim rpt As New rptExported
        rpt.DataSource = mExporter.ExportedDocs
        rpt.CountyName = Me.Exporter.GetOption("county_name")
        ' DateValue drops any time part. The picker was validated before the export and stays
        ' disabled afterwards, so its text still parses here.
        rpt.ValidationDate = DateValue(ValidatedDatePicker.Text).ToShortDateString

        rpt.PrepareReport()
        rpt.Run()
        rpt.Document.Print(True, True)
    End Sub

    Function ValidateForm() As Boolean
        Dim Valid As Boolean
        Valid = True

        If Not IsDate(ValidatedDatePicker.Text) Then

            MessageBox.Show("Please enter a valid validation date.", "Validation Date Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Valid = False

        End If

        Return Valid
    End Function

    Sub DisableFormComponents()

        btnExport.Enabled = False
        btnBrowse.Enabled = False
        txtPath.Enabled = False
        linkAdvanced.Enabled = False
        radSinceLastExport.Enabled = False
        radEntireDB.Enabled = False
        radRange.Enabled = False
        FromDatePicker.Enabled = False
        ToDatePicker.Enabled = False
        ValidatedDatePicker.Enabled = False
        chkPublish.Enabled = False
        chkBurnAnnotations.Enabled = False
        chkZipExport.Enabled = False
        btnCancel.Text = "Close"

    End Sub

    Sub SetFormMode(ByVal Expanded As Boolean)
        If Expanded Then
            linkAdvanced.Enabled = False
            Me.Height = 554
        Else
            Me.Height = 288
        End If
    End Sub

    Sub ExportToDALDADEX()
        Dim dc As New BrateNoDataDC(Exporter.ConnectionStringLinq)
        ' Timeout in seconds for commands run by this data context during the export.
        dc.CommandTimeout = 300

        ' The time is taken before the export starts. Documents changed while the export runs have
        ' later timestamps, so a later since-last-export run, which selects on times after the
        ' marker, still picks them up.
        Dim dtExportTime As Date = Now()

        Exporter.BurnAnnotations = chkBurnAnnotations.Checked
        Exporter.IncludeDocNotes = chkIncludeDocNotes.Checked
        Exporter.DoExport(GetDocs(dc), dc, txtPath.Text, chkZipExport.Checked)

        If radSinceLastExport.Checked Then
            Exporter.UpdateLastExport(dtExportTime)
        ElseIf radRange.Checked Then
            ' A range export moves the marker only forward. If the last export was on the 10th and
            ' the range ends on the 5th, the marker stays on the 10th.
            If ToDatePicker.Date > dtLastExport Then
                'Update only if the end date on the range is later than the last export
                Exporter.UpdateLastExport(ToDatePicker.Date)
            End If
        ElseIf radEntireDB.Checked Then
            Exporter.UpdateLastExport(dtExportTime)
        End If

        SaveSettings()

        'Beep So User Knows the operation has completed.
        Beep()
        ' Starting a folder path opens it in the shell so the user can see the exported files.
        System.Diagnostics.Process.Start(txtPath.Text)
    End Sub

    Sub SaveSettings()
        mExporter.SetOption("daldadex_path", txtPath.Text)
        mExporter.SetOption("daldadex_publish", IIf(chkPublish.Checked, "yes", "no"))
        mExporter.SetOption("daldadex_docnotes", IIf(chkIncludeDocNotes.Checked, "yes", "no"))
        mExporter.SetOption("validated", ValidatedDatePicker.Text)
        mExporter.SetOption("daldadex_zip_export", IIf(chkZipExport.Checked, "yes", "no"))
    End Sub

    Sub LoadSettings()
        txtPath.Text = mExporter.GetOption("daldadex_path")
        ValidatedDatePicker.Text = mExporter.GetOption("validated")
        ' The defaults differ by option. Publish is on unless the stored value is exactly "no",
        ' while doc notes and zip are off unless it is exactly "yes"; an empty option therefore
        ' turns publish on and the other two off.
        chkPublish.Checked = CBool(IIf(mExporter.GetOption("daldadex_publish") = "no", False, True))
        chkIncludeDocNotes.Checked = CBool(IIf(mExporter.GetOption("daldadex_docnotes") = "yes", True, False))
        chkZipExport.Checked = CBool(IIf(mExporter.GetOption("daldadex_zip_export") = "yes", True, False))
    End Sub

    Function GetDocsOld() As Collection
        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rd As OleDbDataReader
        Dim Query As String = ""
        Dim col As New Collection

        con.ConnectionString = mExporter.ConnectionString
        con.Open()

        cmd.Connection = con

        If radSinceLastExport.Checked = True Then
            ' OleDb binds ? placeholders by position, not by name. The three AddWithValue calls
            ' below must stay in the same order as the placeholders; the @ names are only labels.
            Query = "SELECT DocID FROM Documents WHERE DepartmentID IN (SELECT DeptID FROM Departments WHERE ExportToDALDADEX = 1) AND " + _
                    "(LastModDateTime > ? OR CreateDateTime > ?) UNION SELECT ItemID AS DocID FROM EventLog INNER JOIN " + _
                    "Documents ON EventLog.ItemID = Documents.DocID AND EventLog.ItemType = 2" + _
                    "WHERE Documents.DepartmentID IN (SELECT DeptID FROM Departments WHERE ExportToDALDADEX = 1) AND EventDateTime > ? ORDER BY DocID"
            cmd.Parameters.AddWithValue("@LastModSince", dtLastExport)
            cmd.Parameters.AddWithValue("@CreateSince", dtLastExport)
            cmd.Parameters.AddWithValue("@EventSince", dtLastExport)
        ElseIf radEntireDB.Checked = True Then
            Query = "SELECT DocID FROM Documents WHERE DepartmentID IN (SELECT DeptID FROM Departments WHERE ExportToDALDADEX = 1) ORDER BY RecordDateTime"
        ElseIf radRange.Checked = True Then
            Dim dtFrom As Date = FromDatePicker.Date.Value.Date
            ' The end bound is stretched to the last second of the chosen day so BETWEEN includes
            ' that whole day. A To date of the 5th becomes 23:59:59 on the 5th.
            Dim dtTo As Date = ToDatePicker.Date.Value.Date.AddDays(1).AddSeconds(-1)
            Query = "SELECT DocID FROM Documents WHERE DepartmentID IN " + _
                    "(SELECT DeptID FROM Departments WHERE ExportToDALDADEX = 1) AND " + _
                    "(LastModDateTime BETWEEN ? AND ? OR CreateDateTime BETWEEN ? AND ?) UNION SELECT ItemID AS DocID FROM EventLog INNER JOIN " + _
                    "Documents ON EventLog.ItemID = Documents.DocID AND EventLog.ItemType = 2" + _
                    "WHERE Documents.DepartmentID IN (SELECT DeptID FROM Departments WHERE ExportToDALDADEX = 1) AND " + _
                    "EventDateTime BETWEEN ? AND ? ORDER BY DocID"
            cmd.Parameters.AddWithValue("@LastModFrom", dtFrom)
            cmd.Parameters.AddWithValue("@LastModTo", dtTo)
            cmd.Parameters.AddWithValue("@CreateFrom", dtFrom)
            cmd.Parameters.AddWithValue("@CreateTo", dtTo)
            cmd.Parameters.AddWithValue("@EventFrom", dtFrom)
            cmd.Parameters.AddWithValue("@EventTo", dtTo)
        End If

        cmd.CommandText = Query

        rd = cmd.ExecuteReader

        'Iterate through the Datareader to build up a list of the documents being exported
        While rd.Read
            ' Appending "" turns the ID into a string key. AddIfNeeded then drops IDs that the
            ' UNION or a later pass has already added.
            AddIfNeeded(rd.Item("DocID") & "", col)
        End While

        rd.Close()
        cmd.Dispose()
        con.Close()
        con.Dispose()

        'Add the related documents
        AddRelated(col)

        Return col
    End Function

    ''' <summary>
    ''' Adds documents related in either direction to any ID already in col, in one pass. Relations
    ''' of the newly added documents are not followed further. For example, with col holding 5 and 9
    ''' and a RelatedDocs row (5, 12), ID 12 is added.
    ''' </summary>
    Sub AddRelated(ByRef col As Collection)
        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rd As OleDbDataReader
        Dim val As String
        Dim Query As String = ""
        Dim ids As String = ""

        For Each val In col
            If ids = "" Then
                ids = val
            Else
                ids += "," + val
            End If
        Next

        ' An empty collection would produce "IN ()", so the query is skipped and col is returned
        ' unchanged.
        If ids <> "" Then

            con.ConnectionString = mExporter.ConnectionString
            con.Open()

            cmd.Connection = con

            Query = "SELECT DocID FROM RelatedDocs WHERE RelatedDocID IN (" + ids + ")" + _
                                   " UNION" + _
                                   " SELECT RelatedDocID AS DocID FROM RelatedDocs WHERE DocID IN (" + ids + ")"

            cmd.CommandText = Query

            rd = cmd.ExecuteReader

            'Iterate through the Datareader to build up a list of the documents being exported
            While rd.Read
                AddIfNeeded(rd.Item("DocID") & "", col)
            End While

            rd.Close()
            con.Close()

        End If
        ' The command and connection are disposed on both paths, including when no query ran.
        cmd.Dispose()
        con.Dispose()

    End Sub

    Sub AddIfNeeded(ByVal Value As String, ByRef Col As Collection)
        ' The ID serves as both item and key, so Contains can check by key and duplicate IDs are
        ' ignored rather than making Add fail.
        If Not Col.Contains(Value) Then
            Col.Add(Value, Value)
        End If
    End Sub

    Sub UpdateProgress(ByVal PercentComplete As Integer)
        pbMain.Value = PercentComplete
        ' The export runs on the UI thread from the click handler, so DoEvents lets the progress
        ' bar repaint before control returns to the export.
        Application.DoEvents()
    End Sub

    Private Sub linkAdvanced_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkAdvanced.LinkClicked
        Me.SetFormMode(True)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The browser opens at the current path, and the text is replaced only when the user
        ' confirms with OK.
        fbDialog.SelectedPath = Me.txtPath.Text
        If fbDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtPath.Text = fbDialog.SelectedPath
        End If
    End Sub

End Class
