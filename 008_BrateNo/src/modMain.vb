Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports BrateNo

''' <summary>
''' The program's start and the globals the forms share: the logged in user, the options, the
''' connections to the selected database and the small SQL and formatting helpers.
''' </summary>
Public Module modMain

    Public Const SQL_TRUE As String = "1"
    Public Const SQL_FALSE As String = "0"

    Public LoggedIn As Boolean = False
    Public MainForm As Form
    Public CurrentUser As New CurrentUserInfo
    Public AppOptions As New ApplicationOptions
    Public CurrentConnectionInfo As DatabaseConnectionInfo
    ''' <summary>The selected database for the services (SQL Server form).</summary>
    Public SqlConnectionString As String = String.Empty
    ''' <summary>The selected database for the OleDb code.</summary>
    Public DBConStr As String = String.Empty
    ''' <summary>
    ''' An open connection to the selected database, shared by the OleDb code; code that closes it
    ''' when done (the conversion review) finds it open again at its next use.
    ''' </summary>
    Public Property SharedConnection As OleDbConnection
        Get
            If _sharedConnection IsNot Nothing AndAlso _sharedConnection.State = ConnectionState.Closed Then _sharedConnection.Open()
            Return _sharedConnection
        End Get
        Set(value As OleDbConnection)
            _sharedConnection = value
        End Set
    End Property
    Private _sharedConnection As OleDbConnection
    Public ProcessesRunning As New List(Of BackgroundProcess)
    ''' <summary>This run of the program, as the check-out records name it.</summary>
    Public ApplicationId As String = Guid.NewGuid().ToString()

    Public BookLabel As String = "Book"
    Public PageLabel As String = "Page"
    Public VolCertLabel As String = "Vol/Cert"
    Public ShowVolCert As Boolean = False
    Public LabelResourcePath As String = String.Empty
    ''' <summary>Set by the options window when it closes.</summary>
    Public ShowingDialog As Boolean

    ''' <summary>
    ''' Shows the login; when a user logged in, runs the main window until it closes.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Using login As New frmLogin
            login.ShowDialog()
        End Using
        If Not LoggedIn Then Return
        ' A database older than the program is brought up to its version first (frmDBUpdate).
        If Not New DatabaseVersion().CheckDBVersion(Nothing) Then Return

        MainForm = New frmMain
        Application.Run(MainForm)
    End Sub

    ''' <summary>
    ''' Points the connection globals at the database on the server (made first if it is new) and
    ''' opens the shared connection. Returns False when the database can't be opened.
    ''' </summary>
    Public Function SetDatabase(ByVal server As String, ByVal database As String) As Boolean
        Dim sql As New SqlConnectionStringBuilder With {.DataSource = server, .InitialCatalog = database, .IntegratedSecurity = True}
        Dim ole As New System.Data.Common.DbConnectionStringBuilder
        ole("Provider") = "SQLOLEDB"
        ole("Data Source") = server
        ole("Initial Catalog") = database
        ole("Integrated Security") = "SSPI"

        Dim connection As New OleDbConnection(ole.ConnectionString)
        Try
            BrateNo.DataAccess.Data.BrateNoDatabase.CreateIfNew(sql.ConnectionString)
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try

        If _sharedConnection IsNot Nothing Then _sharedConnection.Close()
        SharedConnection = connection
        SqlConnectionString = sql.ConnectionString
        DBConStr = ole.ConnectionString
        LoadLabels()
        Return True
    End Function

    Private Sub LoadLabels()
        ' With no resource folder set, the labels folder is the program's own, as its images folder is.
        Dim resourcePath As String = AppOptions.GetOption("resource_path")
        If resourcePath = "" Then resourcePath = System.IO.Path.GetDirectoryName(GetType(modMain).Assembly.Location)
        LabelResourcePath = System.IO.Path.Combine(resourcePath, "Labels")
        ShowVolCert = AppOptions.GetOption("show_volcert").Equals("true", StringComparison.OrdinalIgnoreCase)
        If AppOptions.GetOption("volcert_display") <> "" Then VolCertLabel = AppOptions.GetOption("volcert_display")
    End Sub

    ''' <summary>
    ''' Turns the program's portable SQL into the database's: the &lt;TRUE /&gt; and &lt;FALSE /&gt;
    ''' tokens become SQL_TRUE and SQL_FALSE.
    ''' </summary>
    Public Function SQLCompat(ByVal sql As String) As String
        ' <DT>date</DT> marks a date literal: it becomes the quoted date as the database stores it.
        sql = Text.RegularExpressions.Regex.Replace(sql, "<DT>(.*?)</DT>", Function(m) "'" & CDate(m.Groups(1).Value.Trim()).ToString("yyyy-MM-dd HH:mm:ss") & "'")
        Return sql.Replace("<TRUE />", SQL_TRUE).Replace("<FALSE />", SQL_FALSE)
    End Function

    ''' <summary>
    ''' Doubles the single quotes of a value put into SQL text; with quote, also wraps it in quotes.
    ''' </summary>
    Public Function SQLSafe(ByVal value As String, Optional ByVal quote As Boolean = False) As String
        Dim safe As String = If(value, String.Empty).Replace("'", "''")
        Return If(quote, "'" & safe & "'", safe)
    End Function

    ''' <summary>
    ''' An address of the form name@domain.tld, as the customer form checks it.
    ''' </summary>
    Public Function IsValidEmail(ByVal address As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(address & "", "^(['_a-z0-9+-]+)(\.['_a-z0-9+-]+)*@([a-z0-9-]+)(\.[a-z0-9-]+)*(\.[a-z]{2,})$", Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' The text up to its last space, or the whole text when it has none, as the schedule reports cut a
    ''' legal back to a word.
    ''' </summary>
    Public Function CutToWord(ByVal sText As String) As String
        Dim iSpace As Integer = sText.LastIndexOf(" ")
        If iSpace >= 0 Then Return sText.Substring(0, iSpace)
        Return sText
    End Function

    ''' <summary>
    ''' The support view of a receipt's transactions, in the main window.
    ''' </summary>
    Public Sub ShowSupportReceiptDetails(ByVal receiptId As Long, ByVal receiptType As Global.BrateNo.Common.Enums.ReceiptTypes)
        Dim details As New Global.BrateNo.Forms.Support.ReceiptTransactionsForm(receiptId, receiptType)
        If TypeOf MainForm Is frmMain Then details.MdiParent = MainForm
        details.Show()
    End Sub

    Public Function GetMachineName() As String
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' The 32 hex digits of the MD5 hash of the text, as passwords are stored.
    ''' </summary>
    Public Function GetMD5Hash(ByVal text As String) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim hash As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
            Return String.Concat(hash.Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' Reads what was typed as a date ("3/4", "030415", "3-4-2015") and returns it as a short
    ''' date; text that is no date comes back as typed.
    ''' </summary>
    Public Function AutoFormatDate(ByVal text As String) As String
        Dim value As String = If(text, String.Empty).Trim()
        If value = "" Then Return value
        If IsNumeric(value) AndAlso (value.Length = 6 OrElse value.Length = 8) Then
            value = value.Substring(0, 2) & "/" & value.Substring(2, 2) & "/" & value.Substring(4)
        End If
        Dim parts = value.Split("/"c, "-"c, "."c)
        If parts.Length = 2 Then value = parts(0) & "/" & parts(1) & "/" & Today.Year
        Dim d As Date
        If Date.TryParse(value, d) Then Return d.ToShortDateString()
        Return text
    End Function

    ''' <summary>
    ''' Reads what was typed as a time ("130", "1:30p", "13:30") and returns it as a long or short
    ''' time; text that is no time comes back as typed.
    ''' </summary>
    Public Function AutoFormatTime(ByVal text As String, ByVal longTime As Boolean) As String
        Dim value As String = If(text, String.Empty).Trim().ToUpper()
        If value = "" Then Return value
        If value.EndsWith("A") OrElse value.EndsWith("P") Then value &= "M"
        Dim digits As String = value.Replace("AM", "").Replace("PM", "").Trim()
        If IsNumeric(digits) AndAlso digits.Length <= 4 Then
            Dim number = digits.PadLeft(3, "0"c)
            value = number.Substring(0, number.Length - 2) & ":" & number.Substring(number.Length - 2) & value.Substring(digits.Length)
        End If
        Dim t As Date
        If Date.TryParse(value, t) Then Return If(longTime, t.ToLongTimeString(), t.ToShortTimeString())
        Return text
    End Function

    ''' <summary>Keeps the digits and decimal points of a value (a township "12N" gives "12").</summary>
    Public Function StripChars(ByVal value As String) As String
        Return New String(If(value, String.Empty).Where(Function(c) Char.IsDigit(c) OrElse c = "."c).ToArray())
    End Function

    ''' <summary>The first letters of the words of a name ("John Q Public" gives "JQP").</summary>
    Public Function GetInitials(ByVal fullName As String) As String
        Return String.Concat(If(fullName, String.Empty).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(w) Char.ToUpper(w(0))))
    End Function

    ''' <summary>Tells the user that their rights don't allow what they tried.</summary>
    Public Sub InsRightsMessage()
        MessageBox.Show("You do not have the rights to perform this action.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>The database server's date and time.</summary>
    Public Function GetServerDateAndTime() As Date
        Using cmd As New OleDbCommand("SELECT GETDATE()", SharedConnection)
            Return CDate(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Password boxes switch caps lock off while they have the focus and back when they lose it.
    ''' Switching it needs the Windows keyboard API, which isn't to be had here, so the key stays as
    ''' the user left it.
    ''' </summary>
    Public Sub SetCaps(ByVal entering As Boolean, ByRef originalCapsOn As Boolean?)
    End Sub

    ''' <summary>
    ''' True when the database holds a licence for the module (a two-letter code such as "BD"); the
    ''' utilities service checks it against the selected server and database.
    ''' </summary>
    Public Function IsLicensedFor(ByVal moduleKey As String) As Boolean
        Return New Services.UtilitiesService(SqlConnectionString).IsLicensedFor(moduleKey, CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
    End Function

    ''' <summary>The city and state of a zip code from the zip code table; both empty when it has none.</summary>
    Public Function GetCityStateFromZip(ByVal zipCode As String) As EnumsAndStructs.CityState
        Dim found = New Services.UtilitiesService(SqlConnectionString).GetCityStateFromZip(zipCode)
        Return New EnumsAndStructs.CityState With {.City = If(found?.City, String.Empty), .State = If(found?.State, String.Empty)}
    End Function

    ''' <summary>
    ''' Shows a short message near the bottom right of the main window (or the screen) that closes
    ''' itself after the given milliseconds.
    ''' </summary>
    Public Sub ShowToast(ByVal message As String, ByVal milliseconds As Integer)
        Dim toast As New Form With {.FormBorderStyle = FormBorderStyle.FixedSingle, .ControlBox = False, .ShowInTaskbar = False,
                                    .StartPosition = FormStartPosition.Manual, .TopMost = True, .Size = New Size(320, 70),
                                    .BackColor = SystemColors.Info}
        toast.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                           .ForeColor = SystemColors.InfoText})
        Dim area As Rectangle = If(MainForm IsNot Nothing, MainForm.Bounds, Screen.PrimaryScreen.WorkingArea)
        toast.Location = New Point(area.Right - toast.Width - 16, area.Bottom - toast.Height - 16)
        Dim timer As New Timer With {.Interval = Math.Max(1, milliseconds)}
        AddHandler timer.Tick, Sub()
                                   timer.Dispose()
                                   toast.Close()
                               End Sub
        toast.Show()
        timer.Start()
    End Sub

    ''' <summary>
    ''' False when one of the document's image files is in use elsewhere (it can't be opened for
    ''' writing), so the document must not be opened.
    ''' </summary>
    Public Function CanOpenDoc(ByVal docId As Integer) As Boolean
        Return Not _DocImagePaths(docId).Any(AddressOf _IsFileInUse)
    End Function

    ''' <summary>False when one of the document's image files is in use elsewhere, so it can't be saved.</summary>
    Public Function CanSaveDoc(ByVal docId As Integer) As Boolean
        Return CanOpenDoc(docId)
    End Function

    ''' <summary>The image files of the document: resource_path\Images\RelativePath\Filename.</summary>
    Private Function _DocImagePaths(ByVal docId As Integer) As List(Of String)
        Dim paths As New List(Of String)
        Dim imagesFolder As String = System.IO.Path.Combine(AppOptions.GetOption("resource_path"), "Images")
        Using cmd As New OleDbCommand("SELECT RelativePath, Filename FROM Images WHERE DocID = ?", SharedConnection)
            cmd.Parameters.AddWithValue("@DocID", docId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    paths.Add(System.IO.Path.Combine(imagesFolder, rdr("RelativePath").ToString(), rdr("Filename").ToString()))
                End While
            End Using
        End Using
        Return paths
    End Function

    Private Function _IsFileInUse(ByVal path As String) As Boolean
        If Not System.IO.File.Exists(path) Then Return False
        Try
            Using System.IO.File.Open(path, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.None)
            End Using
            Return False
        Catch ex As System.IO.IOException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The name and address as a label shows them: one line each, the second address line only
    ''' when there is one, then "City, ST Zip".
    ''' </summary>
    Public Function FormatAddress(ByVal info As EnumsAndStructs.CustomerInfo) As String
        Dim lines As New List(Of String) From {info.Name, info.Address1, info.Address2}
        Dim place As String = (If(info.City, "").Trim() & If(String.IsNullOrWhiteSpace(info.City) OrElse String.IsNullOrWhiteSpace(info.State), "", ", ") &
                               If(info.State, "").Trim() & " " & If(info.Zip, "").Trim()).Trim()
        lines.Add(place)
        Return String.Join(vbCrLf, lines.Where(Function(l) Not String.IsNullOrWhiteSpace(l)).Select(Function(l) l.Trim()))
    End Function

    ''' <summary>Checks the document back in for the user (-1: the logged in user).</summary>
    Public Sub CheckInDoc(ByVal docId As Integer, ByVal userId As Integer)
        Using cmd As New OleDbCommand("UPDATE DocumentCheckout SET CheckedIn = 1 WHERE DocID = ? AND UserID = ? AND (CheckedIn = 0 OR CheckedIn IS NULL)", SharedConnection)
            cmd.Parameters.AddWithValue("@DocID", docId)
            cmd.Parameters.AddWithValue("@UserID", If(userId = -1, CurrentUser.UserID, userId))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The department's next document number as it formats it; updateNextAvailable moves the
    ''' department's next number on. The number comes from the department service, which opens
    ''' its own connection.
    ''' </summary>
    Public Function GetNextDocNumber(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction, ByVal departmentId As Integer, ByVal instrumentId As Integer,
                                     ByVal pageCount As Integer, ByVal autoBook As BrateNo.Common.POCO.AutoBookInfo, ByVal updateNextAvailable As Boolean, ByVal count As Integer) As String
        Dim args As New BrateNo.Common.Arguments.GetNextDocNumberArgs With {.DepartmentId = departmentId, .UpdateNextAvailable = updateNextAvailable, .Count = count,
            .AutoBookArgs = New BrateNo.Common.Arguments.AutoBookArgs With {.InstrumentId = instrumentId, .PageCount = pageCount}}
        Return New BrateNo.Services.DepartmentService(SqlConnectionString).GetNextDocumentNumber(args, autoBook)
    End Function

    ''' <summary>True when the instrument's book type numbers its books and pages itself.</summary>
    Public Function UseAutoBook(ByVal instrumentId As Integer) As Boolean
        Using cmd As New OleDbCommand("SELECT COUNT(*) FROM Instruments INNER JOIN BookTypes ON BookTypes.BookTypeID = Instruments.BookTypeID " _
                                      & "WHERE Instruments.InstrumentID = ? AND BookTypes.AutoBookEnabled = 1", SharedConnection)
            cmd.Parameters.AddWithValue("@InstrumentID", instrumentId)
            Return Val(cmd.ExecuteScalar() & "") > 0
        End Using
    End Function

    ''' <summary>The name of the instrument's book type.</summary>
    Public Function GetBookType(ByVal instrumentId As Integer) As String
        Dim autoBook = New BrateNo.Services.DepartmentService(SqlConnectionString).GetAutoBook(New BrateNo.Common.Arguments.AutoBookArgs With {.InstrumentId = instrumentId})
        Return If(autoBook Is Nothing, String.Empty, autoBook.BookType & "")
    End Function

    ''' <summary>A new collection holding the same items (structures are copied), so edits to it leave the source alone.</summary>
    Public Function CopyCollection(ByVal source As Collection) As Collection
        Dim copy As New Collection
        If source IsNot Nothing Then
            For Each item As Object In source
                copy.Add(item)
            Next
        End If
        Return copy
    End Function

    ''' <summary>The customer's outstanding balance as of the date (charges are negative, payments positive).</summary>
    Public Function GetCustomerBalance(ByVal customerId As Integer, ByVal asOfDate As Date) As Decimal
        Return New BrateNo.Processors.CustomerProcessor(SqlConnectionString).GetCustomerBalance(customerId, asOfDate)
    End Function

    ''' <summary>
    ''' Prints the receipt in the workstation's receipt_size.
    ''' </summary>
    Public Sub PrintReceipt(ByVal receiptId As Integer)
        _PrintReceiptAs(receiptId, AppOptions.GetOptionByWorkstation("receipt_size"), "MelriBex Receipt")
    End Sub

    ''' <summary>
    ''' Prints a receipt on the workstation's receipt printer: "Letter" as the letter report, a
    ''' layout file (.dpr) as that custom layout.
    ''' </summary>
    Private Sub _PrintReceiptAs(ByVal receiptId As Integer, ByVal format As String, ByVal documentName As String)
        Dim printer As New PrinterDefinition
        printer.SetValue(AppOptions.GetOptionByWorkstation("receipt_printer"))
        If format = "Letter" Then
            Dim report As New rptReceiptLetter
            report.GetReportData(receiptId)
            report.Run()
            report.Document.Name = documentName
            report.Document.Printer.PrinterName = printer.PrinterName
            report.Document.Print(False, True)
        ElseIf format.EndsWith(".dpr") Then
            Dim layout As New CustomLayouts.ReceiptLayout
            layout.Open(format)
            layout.Print(receiptId, False)
        End If
    End Sub

    ''' <summary>
    ''' Prints the receipt's tracking receipt in the workstation's suspended_receipt_size format.
    ''' </summary>
    Public Sub PrintTrackingReceipt(ByVal receiptId As Integer)
        _PrintReceiptAs(receiptId, AppOptions.GetOptionByWorkstation("suspended_receipt_size"), "MelriBex Tracking Receipt")
    End Sub

    ''' <summary>
    ''' Prints a POA (or refund on account) in the workstation's poa_type format.
    ''' </summary>
    Public Sub PrintPOA(ByVal receiptId As Integer)
        _PrintReceiptAs(receiptId, AppOptions.GetOptionByWorkstation("poa_type"), "MelriBex POA")
    End Sub

    ''' <summary>
    ''' The customer's prepayments with money left at the date: one row per POA receipt
    ''' (ReceiptID) with its Balance, the POA less all that was drawn or refunded from it.
    ''' </summary>
    Public Function GetOpenPOAs(ByVal customerId As Integer, ByVal asOf As Date) As DataTable
        Dim table As New DataTable("OpenPOAs")
        Using connection As New OleDbConnection(DBConStr), command As New OleDbCommand(
                "SELECT Transactions.POAReceiptID AS ReceiptID, " &
                "SUM(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -Transactions.Amount END) AS Balance " &
                "FROM Transactions INNER JOIN Receipts ON Receipts.ReceiptID = Transactions.ReceiptID " &
                "WHERE Receipts.CustomerID = ? AND Receipts.ReceiptDateTime <= ? AND (Transactions.Void IS NULL OR Transactions.Void = 0) " &
                "AND Transactions.POAReceiptID <> 0 GROUP BY Transactions.POAReceiptID " &
                "HAVING SUM(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -Transactions.Amount END) > 0 " &
                "ORDER BY Transactions.POAReceiptID", connection)
            command.Parameters.AddWithValue("@CustomerID", customerId)
            command.Parameters.AddWithValue("@AsOf", asOf)
            Using adapter As New OleDbDataAdapter(command)
                adapter.Fill(table)
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Prints one line of text (a check endorsement or a received stamp) on the workstation's
    ''' endorsement printer.
    ''' </summary>
    Public Sub SendValidationText(ByVal text As String)
        Dim printer As New PrinterDefinition
        printer.SetValue(AppOptions.GetOptionByWorkstation("endorse_printer"))
        Using document As New System.Drawing.Printing.PrintDocument
            If Not String.IsNullOrEmpty(printer.PrinterName) Then document.PrinterSettings.PrinterName = printer.PrinterName
            AddHandler document.PrintPage, Sub(sender, e) e.Graphics.DrawString(text, Control.DefaultFont, Drawing.Brushes.Black, e.MarginBounds.Location)
            document.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Offers each check among the payments (PaymentType, Reference) for endorsement on the
    ''' endorsement printer: the office's endorsement text with the receipt's number and date, else
    ''' "kind# number For Dep Only County Recorder". A check that can't be endorsed beeps.
    ''' </summary>
    Public Sub EndorseChecks(ByVal payments As IEnumerable(Of DataRow), ByVal kind As String, ByVal number As String, ByVal receiptDate As Date?)
        For Each dr As DataRow In payments
            If dr("PaymentType") <> "Check" Then Continue For
            Try
                If MessageBox.Show("Would you like to endorse check #" & dr("Reference") & "?", "Endorse Check", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Dim validationString As String = AppOptions.GetOption("endorsement_text")
                    If validationString = "" Then
                        validationString = kind & "# " & number & " For Dep Only County Recorder"
                    Else
                        validationString = validationString.Replace("[recnum]", number).Replace("[recdate]", receiptDate)
                        validationString = validationString.Replace("[county]", AppOptions.GetOption("county_name")).Replace("[county_seat]", AppOptions.GetOption("county_seat"))
                        validationString = validationString.Replace("[clerk]", AppOptions.GetOption("clerk_name")).Replace("[office]", AppOptions.GetOption("office_name"))
                        validationString = validationString.Replace(Environment.NewLine, vbCrLf)
                    End If
                    SendValidationText(validationString)
                End If
            Catch exception As Exception
                Beep()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Voids a saved receipt (or POA) with all its transactions and logs the void under the title given
    ''' (ItemType Receipt, what the Receipt Audit Log reads), in one transaction; a memo given replaces
    ''' the receipt's memo.
    ''' </summary>
    Public Sub VoidReceiptAndTransactions(ByVal receiptId As Integer, ByVal memo As String, ByVal title As String, ByVal details As String)
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand
            cn.Open()
            cmd.Connection = cn
            cmd.Transaction = cn.BeginTransaction
            cmd.CommandText = SQLCompat("UPDATE Receipts SET Void = <TRUE />, Memo = COALESCE(?, Memo) WHERE ReceiptID = ?")
            cmd.Parameters.AddWithValue("?", If(memo, CObj(DBNull.Value)))
            cmd.Parameters.AddWithValue("?", receiptId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.RemoveAt(0)
            cmd.CommandText = SQLCompat("UPDATE Transactions SET Void = <TRUE />, ReceiptVoid = <TRUE /> WHERE ReceiptID = ?")
            cmd.ExecuteNonQuery()
            LogEvents.LogEvent(title, details, Global.BrateNo.Common.Enums.EventItemTypes.Receipt, receiptId, cn, cmd.Transaction)
            cmd.Transaction.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' True when the workstation has no network, so nothing can be sent from it; with showMessage
    ''' the user is told.
    ''' </summary>
    Public Function IsRunningLocal(ByVal showMessage As Boolean) As Boolean
        Dim runningLocal As Boolean = Not My.Computer.Network.IsAvailable
        If runningLocal AndAlso showMessage Then MessageBox.Show("This workstation has no network connection.", "Running Local", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return runningLocal
    End Function

    ''' <summary>
    ''' Keeps a list's column widths for the user under the list's name.
    ''' </summary>
    Public Sub SaveListViewSettings(ByVal list As ListView, ByVal name As String)
        Dim widths = String.Join(",", list.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width.ToString()))
        AppOptions.SetOptionByUser("listview_" & name, CurrentUser.UserID, widths, Nothing)
    End Sub

    ''' <summary>
    ''' Gives a list the column widths the user last left it with.
    ''' </summary>
    Public Sub LoadListViewSettings(ByVal list As ListView, ByVal name As String)
        Dim widths = (AppOptions.GetOptionByUser("listview_" & name, CurrentUser.UserID) & "").Split(","c)
        For i = 0 To Math.Min(widths.Length, list.Columns.Count) - 1
            If IsNumeric(widths(i)) Then list.Columns(i).Width = CInt(widths(i))
        Next
    End Sub

    ''' <summary>
    ''' The receipt layouts a workstation can print: each .dpr file of the Receipts folder under
    ''' resource_path, named by its file name (also its key), its value the file that receipt_size
    ''' then holds.
    ''' </summary>
    Public Function GetReceiptList() As Collection
        Dim receipts As New Collection
        Dim folder As String = System.IO.Path.Combine(AppOptions.GetOption("resource_path"), "Receipts")
        If System.IO.Directory.Exists(folder) Then
            For Each file As String In System.IO.Directory.GetFiles(folder, "*.dpr")
                Dim name As String = System.IO.Path.GetFileNameWithoutExtension(file)
                receipts.Add(New NameValuePair(name, file), name)
            Next
        End If
        Return receipts
    End Function

    ''' <summary>
    ''' The label definitions the office keeps (each .xml file of the labels folder), named by the
    ''' file's name without its extension, their value the file as a label contract gives it.
    ''' </summary>
    Public Function GetLabelList() As Collection
        Dim labels As New Collection
        For Each contract As LabelContract In LabelController.GetSelectableFileContracts()
            labels.Add(New NameValuePair(LabelController.GetFileNameFromPath(contract.FileName, False), contract.AbsoluteFilePath))
        Next
        Return labels
    End Function

    ''' <summary>Puts the value in place of the tag in a number format ("[inc:6]" pads it to six digits).</summary>
    Public Function ReplaceTag(ByVal format As String, ByVal tag As String, ByVal value As String) As String
        Return BrateNo.Common.Core.FormatHelpers.FormatAutoNumber(If(format, String.Empty), tag, value & "")
    End Function

End Module
