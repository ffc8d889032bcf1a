' Copies township, range and section rows from dBase files in a user-chosen folder into the TRS
' table of the application database, and separately saves a zipped shapefile archive to the
' desktop. DoImport reads two dBase tables through ODBC, joined on lndkey, and writes each joined
' row through a parameterized OleDb insert on the connection string in modMain.DBConStr.
' DownloadFromWeb first asks the server for the file size, then streams the body to disk in 1 KB
' chunks, updating the progress bar and label as it goes. The import button runs DoImport only
' after checking that the chosen folder exists.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports System.Net
Imports System.IO
Imports System.Data.OleDb
Imports System.Diagnostics

Namespace BrateNo
Public Class ImportTRSForm

    Private Sub frmImportTRS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub DoImport()

        Dim OdbcConnection As New OdbcConnection
        Dim OleDbconnection As New OleDb.OleDbConnection
        Dim OdbcCommand As New OdbcCommand
        Dim OleDbCommand As New OleDbCommand

        ' DefaultDir points the dBase driver at the chosen folder, so the table names twnshp and
        ' first in the queries resolve to .dbf files there.
        OdbcConnection.ConnectionString = "Driver={Microsoft dBase Driver (*.dbf)};DriverId=533;FIL=dBase 5.0;DefaultDir=" & Me.ImportPathTextBox.Text
        OdbcConnection.Open()

        OdbcCommand.Connection = OdbcConnection
        OdbcCommand.Connection = OdbcConnection

        OleDbconnection.ConnectionString = modMain.DBConStr
        OleDbconnection.Open()
        OleDbCommand.Connection = OleDbconnection


        Dim RecordCount As Integer
        Dim sql As String
        ' The count uses the same join as the read query, so the progress bar maximum equals the
        ' number of inserts; 250 joined rows gives Maximum 250, and Value reaches 250 after the
        ' last insert.
        sql = "SELECT COUNT(1) FROM twnshp INNER JOIN [first] ON twnshp.lndkey = first.lndkey "
        OdbcCommand.CommandText = sql
        RecordCount = CInt(OdbcCommand.ExecuteScalar)

        Me.pbDownload.Maximum = RecordCount
        Me.pbDownload.Value = 0

        ' Rows come back sorted by town, then range, then section, and are inserted in that order.
        sql = "SELECT twnshp.town, twnshp.twnfrt, twnshp.twndir, twnshp.range, twnshp.rngfrt, twnshp.rngdir, first.sectn FROM twnshp INNER JOIN [first] ON twnshp.lndkey = first.lndkey ORDER BY twnshp.town, twnshp.range, first.sectn"
        OdbcCommand.CommandText = sql
        Dim r As OdbcDataReader = OdbcCommand.ExecuteReader()
        Do While r.Read
            ' Concatenating with an empty string turns a DBNull field into an empty string, so Val
            ' and the parameters always receive text.
            Dim Township As String = r("town") & ""
            Dim TwpDir As String = r("twndir") & ""
            Dim TwpFrac As String = r("twnfrt") & ""
            Dim Range As String = r("range") & ""
            Dim RgeDir As String = r("rngdir") & ""
            Dim RgeFrac As String = r("rngfrt") & ""
            Dim Section As String = r("sectn") & ""

            ' Val keeps only the leading numeric part, and the result is stored back as text:
            ' "012" becomes "12", and an empty field becomes "0".
            Township = Val(Township)
            Range = Val(Range)
            Section = Val(Section)
            ' A fraction that is zero, empty or non-numeric is stored as an empty string instead
            ' of "0"; a value such as "2" is kept as read.
            If Val(TwpFrac) = 0 Then TwpFrac = ""
            If Val(RgeFrac) = 0 Then RgeFrac = ""

            ' OleDb binds ? placeholders by position and ignores parameter names, so the seven
            ' AddWithValue calls must follow this column order. Clearing the collection on each
            ' row keeps exactly seven parameters bound.
            sql = "INSERT INTO TRS (Township, TwpDir, TwpFrac, Range, RgeDir, RgeFrac, Section) VALUES (?, ?, ?, ?, ?, ?, ?)"
            OleDbCommand.CommandText = sql
            OleDbCommand.Parameters.Clear()
            OleDbCommand.Parameters.AddWithValue("@Township", Township)
            OleDbCommand.Parameters.AddWithValue("@TwpDir", TwpDir)
            OleDbCommand.Parameters.AddWithValue("@TwpFrac", TwpFrac)
            OleDbCommand.Parameters.AddWithValue("@Range", Range)
            OleDbCommand.Parameters.AddWithValue("@RgeDir", RgeDir)
            OleDbCommand.Parameters.AddWithValue("@RgeFrac", RgeFrac)
            OleDbCommand.Parameters.AddWithValue("@Section", Section)
            OleDbCommand.ExecuteNonQuery()

            Me.pbDownload.Value += 1
        Loop

        ' The reader is closed before its command and connection are disposed.
        r.Close()
        OdbcCommand.Dispose()
        OdbcConnection.Close()
        OdbcConnection.Dispose()
        OleDbCommand.Dispose()
        OleDbconnection.Close()
        OleDbconnection.Dispose()

    End Sub

    Public Sub DownloadFromWeb()
        Dim Client As New WebClient
        Dim Buffer(1023) As [Byte]
        Dim urlString As String
        Dim Response As HttpWebResponse
        Dim DownloadFileLen As Int64
        Dim BytesRead As Int64
        Dim TotalBytesRead As Int64
        Dim FileStreamDest As String
        Dim TargetFile As FileStream
        Dim Socket As Stream

        urlString = "http://www.geocommunicator.gov/shapefilesall/county/MT/Carbon_County.zip"
        urlString = "http://www.geocommunicator.gov/shapefilesall/county/MT/Flathead_County.zip"

        ' A HEAD request returns only headers, which gives the file size without downloading the
        ' body.
        Dim HTTPReq As HttpWebRequest = CType(WebRequest.Create(urlString), HttpWebRequest)
        HTTPReq.Method = "HEAD"


        Try
            Response = CType(HTTPReq.GetResponse, HttpWebResponse)
            ' If the request fails, the message is shown and DownloadFileLen stays 0, so the file
            ' step below is skipped and no file is created.
            DownloadFileLen = CLng(Response.Headers("content-length"))
            Response.Close()
        Catch we As System.Net.WebException
            MessageBox.Show(we.Message, "MelriBex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Open the stream that references the place where you are going to download
        If (DownloadFileLen > 0) Then
            ' FileMode.Create overwrites any existing gis.zip on the desktop.
            FileStreamDest = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\gis.zip"
            TargetFile = New FileStream(FileStreamDest, FileMode.Create)

            Try
                Socket = Client.OpenRead(urlString)
                Me.pbDownload.Maximum = 100
                Do
                    ' Each pass reads up to 1024 bytes; the loop ends when Read returns 0 at the
                    ' end of the stream.
                    BytesRead = Socket.Read(Buffer, 0, Buffer.Length)
                    TotalBytesRead += BytesRead
                    If BytesRead > 0 Then TargetFile.Write(Buffer, 0, CInt(BytesRead))
                    ' The percentage comes from the HEAD size: 512000 of 2048000 bytes gives 25.
                    Me.pbDownload.Value = CInt((TotalBytesRead / DownloadFileLen) * 100)
                    Me.lblDownloadStatus.Text = "Downloading...  received " & Int(TotalBytesRead / 1024) & " of " & Int(DownloadFileLen / 1024) & " KB."
                    ' DoEvents lets the form repaint the label and progress bar, because the
                    ' download runs on the UI thread.
                    Application.DoEvents()
                Loop While BytesRead > 0

                Me.lblDownloadStatus.Text = "Download complete."
                TargetFile.Flush()
            Finally
                ' The Finally block closes the network stream and the file even if a read or write
                ' throws.
                If Socket IsNot Nothing Then Socket.Close()
                TargetFile.Close()
            End Try
        End If
        Client.Dispose()
    End Sub

    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click
        ' The folder is checked first because the dBase driver uses it as its default directory.
        If IO.Directory.Exists(Me.ImportPathTextBox.Text) Then
            Me.DoImport()
            MessageBox.Show("Done")
            Me.Close()
        Else
            MessageBox.Show("Please enter a valid import directory.", "Invalid Directory", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ImportPathTextBox.Focus()
        End If
    End Sub

    Private Sub DownloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        Me.DownloadFromWeb()
    End Sub

    Private Sub ShapefileLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ShapefileLinkLabel.LinkClicked
        ' Opens the map page in the system's default browser.
        Process.Start("http://www.geocommunicator.gov/blmMap/MapLSIS.jsp")
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub ImportPathBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPathBrowseButton.Click
        Using f As New System.Windows.Forms.FolderBrowserDialog
            f.Description = "Browse for import folder"
            ' Passing Me makes the form the dialog's owner, and the path is replaced only when the
            ' user confirms with OK.
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.ImportPathTextBox.Text = f.SelectedPath
            End If
        End Using
    End Sub

End Class
End Namespace
