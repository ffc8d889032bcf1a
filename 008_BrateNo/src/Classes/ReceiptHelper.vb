' Builds a receipt as a PDF and emails it through one SMTP client configured from per-user
' options. A caller constructs the helper with a receipt id, format, number, recipient address and
' customer name, then calls EmailReceipt. EmailReceipt picks a rendering path from the format: a
' letter report, a continuous report filled from database queries, or a custom .dpr layout whose
' images are converted to PDF. Every rendering path ends in _EmailReceipt, which returns any
' failure as an Exception value that the caller then throws. After a successful send,
' _SendConfirmation may mail the details back to the sender on the same client.
Imports System.IO
Imports BrateNo.Services
Imports BrateNo.Common.Criteria

Namespace BrateNo.Classes
    Public Class ReceiptHelper
        Private _customerName As String
        Private _receiptPrinter As String
        Private _receiptId As Integer
        Private _receiptFormat As String
        Private _receiptNumber As String
        Private _sendToEmailAddress As String
        ''' <summary>
        ''' Key handed to the security utility's Decrypt to recover the stored per-user SMTP
        ''' password in _EmailReceipt.
        ''' </summary>
        Private Const EMAIL_PASSWORD_DECRYPT_KEY As String = "EMAIL_PASSWORD_KEY_PLACEHOLDER"
        ''' <summary>
        ''' One client serves every send made by this instance, including the confirmation, so host,
        ''' port, credentials and SSL set by one _EmailReceipt call stay in place for the next.
        ''' </summary>
        Private WithEvents _smtpClient As New System.Net.Mail.SmtpClient

#Region "Constructors"
        ''' <summary>
        ''' The recipient is left empty here, so emailing from an instance built this way fails when
        ''' _EmailReceipt adds the empty address to the To list; that exception is returned and
        ''' rethrown.
        ''' </summary>
        Public Sub New(ByVal receiptId As Integer, ByVal receiptFormat As String, ByVal receiptNumber As String, ByVal customerName As String)
            _LoadFields(receiptId, receiptFormat, receiptNumber, String.Empty, customerName)
        End Sub

        Public Sub New(ByVal receiptId As Integer, ByVal receiptFormat As String, ByVal receiptNumber As String, ByVal toEmailAdrress As String, ByVal customerName As String)
            _LoadFields(receiptId, receiptFormat, receiptNumber, toEmailAdrress, customerName)
        End Sub

#End Region

#Region "Public Functions"

        ''' <summary>
        ''' Dispatches on the exact format string; any value other than the three recognised ones
        ''' raises the workstation-settings message instead of sending.
        ''' </summary>
        Public Sub EmailReceipt()
            If _receiptFormat = "Letter" Then
                _EmailLargeReceipt()
            ElseIf _receiptFormat = "Continuous" Then
                _EmailSmallReceipt()
            ElseIf _receiptFormat.EndsWith(".dpr") Then
                Dim receiptLayout As New CustomLayouts.ReceiptLayout()
                ' The handler emails each image the layout raises through ImageCreated, separately
                ' from the stream returned below; it is attached before Open and
                ' CreatePrintDocument so images raised during them reach it.
                AddHandler receiptLayout.ImageCreated, AddressOf Me._EmailImageCreated
                receiptLayout.Open(_receiptFormat)
                'Create still Image.Then Convert to Pdf 
                Dim pdfStream As Stream = receiptLayout.CreatePrintDocument(_receiptId)
                ' _EmailReceipt resets the stream position itself, so the returned stream needs no
                ' rewind here.
                Dim x As Exception = _EmailReceipt(pdfStream)
                If x IsNot Nothing Then
                    Throw x
                End If
            Else
                Throw New Exception("Email receipt format has not been selected.  Please select a format in workstation settings.")
            End If
        End Sub

#End Region

#Region "Private helper functions"

        ''' <summary>
        ''' Converts one raster image into a single-page PDF in memory and mails it; the incoming
        ''' image stream is closed in Finally whether conversion or sending succeeds or fails, and
        ''' any error propagates to the code raising ImageCreated.
        ''' </summary>
        Private Sub _EmailImageCreated(ByRef imageStream As Stream)
            Try
                Dim pdfEncoder As New Atalasoft.Imaging.Codec.Pdf.PdfEncoder
                Dim atalaImage As New Atalasoft.Imaging.AtalaImage(imageStream)
                Dim pdfStream As Stream = New MemoryStream
                pdfEncoder.Save(pdfStream, atalaImage, Nothing)
                pdfStream.Position = 0
                Dim x As Exception = _EmailReceipt(pdfStream)
                If x IsNot Nothing Then Throw x
            Catch ex As Exception
                Throw
            Finally
                imageStream.Close()
                imageStream.Dispose()
            End Try
        End Sub

#Region "Email Receipt"

        ''' <summary>
        ''' Loads the letter report for this receipt, renders it with Run so Document holds the
        ''' pages, exports that document to a PDF stream and mails it.
        ''' </summary>
        Private Sub _EmailLargeReceipt()
            Dim printerOptions As New PrinterDefinition
            Dim re As New rptReceiptLetter
            printerOptions.SetValue(_receiptPrinter)
            re.GetReportData(_receiptId)
            re.Run()
            re.Document.Name = "MelriBex Receipt"
            Dim x As Exception = _EmailReceipt(_GetRedactedPdf(re.Document))
            If x IsNot Nothing Then Throw x
        End Sub

        ''' <summary>
        ''' Configures the shared client from per-user options, builds and sends one message with
        ''' the PDF attached, then runs the optional confirmation; every exception inside is caught
        ''' and returned, and Nothing means the send succeeded.
        ''' </summary>
        Private Function _EmailReceipt(ByRef pdfStream As System.IO.Stream) As Exception
            Try
                ' create and send email
                Dim fromName As String
                Dim fromAdress As String
                Dim port As String
                port = AppOptions.GetOptionByUser("email_port", CurrentUser.UserID)
                _smtpClient.Host = AppOptions.GetOptionByUser("email_server", CurrentUser.UserID)
                ' The port is applied only when the option parses to a positive number: "587" sets
                ' 587, while "" or "abc" gives 0 and leaves the client's current port.
                If Val(port) > 0 Then _smtpClient.Port = Val(port)
                ' The port variable is reused to hold the auth and SSL flags; only the exact text
                ' "yes" switches either on.
                port = AppOptions.GetOptionByUser("email_auth", CurrentUser.UserID)
                If port = "yes" Then
                    Dim username As String
                    Dim password As String
                    _smtpClient.UseDefaultCredentials = False
                    username = AppOptions.GetOptionByUser("email_user", CurrentUser.UserID)
                    password = AppOptions.GetOptionByUser("email_pass", CurrentUser.UserID)
                    Dim s As New BrateNoSecUtil.Security
                    ' An empty stored password is passed through without decryption, giving a
                    ' credential with an empty password.
                    If password <> "" Then password = s.Decrypt(password, EMAIL_PASSWORD_DECRYPT_KEY)
                    Dim EmailCreds As New System.Net.NetworkCredential(username, password)
                    If Not EmailCreds Is Nothing Then _smtpClient.Credentials = EmailCreds
                End If

                port = AppOptions.GetOptionByUser("email_ssl", CurrentUser.UserID)
                ' SSL is only ever switched on here, never off, so once enabled it stays on for
                ' later sends by this instance.
                If port = "yes" Then _smtpClient.EnableSsl = True

                fromName = AppOptions.GetOptionByUser("email_name", CurrentUser.UserID)
                fromAdress = AppOptions.GetOptionByUser("email_address", CurrentUser.UserID)

                ' MailAddress throws on an empty or malformed sender address, which becomes the
                ' returned exception before anything is sent.
                Dim fromAddress As New System.Net.Mail.MailAddress(fromAdress, fromName)
                Dim mailMessage As New System.Net.Mail.MailMessage
                Dim attachmentList As New List(Of String)
                Dim util As New UtilitiesService(SqlConnectionString)
                Dim emailBackup As Boolean = util.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria("email_bcc_default", CurrentUser.UserID))
                ' When the user's BCC default is on and their own address is not blank, that
                ' address receives a blind copy of every receipt.
                If emailBackup Then
                    If Not String.IsNullOrWhiteSpace(util.GetOption(New BrateNo.Common.Criteria.OptionCriteria("email_address", CurrentUser.UserID))) Then
                        mailMessage.Bcc.Add(util.GetOption(New BrateNo.Common.Criteria.OptionCriteria("email_address", CurrentUser.UserID)))
                    End If
                End If

                mailMessage.Subject = AppOptions.GetOption("receipt_email_default_subject")
                If mailMessage.Subject = "" Then mailMessage.Subject = "MelriBex Receipt"
                mailMessage.To.Add(_sendToEmailAddress)
                mailMessage.From = fromAddress
                mailMessage.Body = AppOptions.GetOption("receipt_email_default_body")
                ' Rewinds because callers may hand the stream over positioned at its end, as the
                ' MemoryStream written by ExportToPdf in _EmailSmallReceipt is.
                pdfStream.Position = 0
                attachmentList.Add("    CustomerStatement.pdf  (" & (CInt(pdfStream.Length / 1024) + 1) & " KB)")
                pdfStream.Position = 0
                mailMessage.Attachments.Add(New System.Net.Mail.Attachment(pdfStream, "MelriBex Receipt #" & _receiptNumber & ".pdf"))
                _smtpClient.Send(mailMessage)
                ' This method closes the caller's stream only after a successful Send; when an
                ' earlier step throws, the stream is not closed here.
                pdfStream.Close()
                pdfStream.Dispose()
                ' Errors from the confirmation also land in the Catch, so the caller sees a
                ' failure even though the receipt has already gone out.
                _SendConfirmation(fromAddress, mailMessage.Subject, mailMessage.Body)

                mailMessage.Attachments.Clear()
            Catch ex As Exception
                Return ex
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Fills the continuous receipt report over one connection: header fields, one table row
        ''' per receipt item, refund and payment totals. It then marks the receipt printed and
        ''' exports the bound report to PDF for mailing.
        ''' </summary>
        Private Sub _EmailSmallReceipt()
            Dim oleDbCon As New OleDb.OleDbConnection
            Dim oleDbCmd As New OleDb.OleDbCommand
            Dim strSql As String
            Dim res As String
            Dim dblTotalFees As Double
            Dim dblChange As Double
            Dim dblAmountReceived As Double
            Dim tmpFee As Double
            Dim numPages As Integer
            Dim dr As OleDb.OleDbDataReader
            Dim re As New rptMyReceipt
            Dim tbl As New DataTable
            Dim printerOptions As New PrinterDefinition
            Dim row As DataRow

            ' set the printer
            printerOptions.SetValue(_receiptPrinter)

            ' create temporary data table and define it's columns
            tbl.Columns.Add("DocNumber")
            tbl.Columns.Add("Instrument")
            tbl.Columns.Add("Pages")
            tbl.Columns.Add("Fees")

            ' open db connection
            Try
            ' The Finally below closes the reader, command and connection even when a query
            ' throws, and that exception then leaves EmailReceipt without anything being sent.
            oleDbCon.ConnectionString = DBConStr
            oleDbCon.Open()
            oleDbCmd.Connection = oleDbCon

            ' run query that gets the general info
            strSql = "SELECT Receipts.ReceiptNumber, Receipts.CustomerName, Receipts.Printed, Receipts.ReceiptDateTime, Users.FullName, CashDrawers.Name AS CashDrawer, Receipts.Void FROM (Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE ReceiptID = " & _receiptId
            oleDbCmd.CommandText = strSql
            dr = oleDbCmd.ExecuteReader

            ' place the retrieved data into the report's text boxes
            If dr.Read Then
                re.lblReceiptNumber.Text = "Receipt #" & dr("ReceiptNumber") & ""
                re.lblDateTime.Text = Format(dr("ReceiptDateTime"), "MM/dd/yyyy h:mm tt")
                re.lblCounty.Text = AppOptions.GetOption("county_name")
                re.lblOffice.Text = AppOptions.GetOption("office_name")
                re.lblCountySeat.Text = AppOptions.GetOption("county_seat")
                re.lblCustomer.Text = "Cust: " & dr("CustomerName") & ""
                re.lblUser.Text = "User: " & dr("FullName") & ""
                re.lblDrawer.Text = "Drawer: " & dr("CashDrawer") & ""

                ' is receipt void?
                If dr("Void") = SQL_TRUE Then
                    re.lblReprint.Text = "VOID: " & Format(Now, "MM/dd/yyyy h:mm tt") & ""
                    re.lblReprint.Visible = True
                Else
                    ' Printed is compared as text, so only a value whose text is "True" counts;
                    ' the UPDATE at the end of this method sets it, so every later run of this
                    ' path shows a Reprint stamp.
                    If dr("Printed") & "" = "True" Then
                        re.lblReprint.Text = "Reprint: " & Format(Now, "MM/dd/yyyy h:mm tt") & ""
                        re.lblReprint.Visible = True
                    Else
                        re.lblReprint.Visible = False
                    End If
                End If
            End If
            dr.Close()

            ' run query that gets receipt items
            strSql = "SELECT ReceiptItems.DocID, ReceiptItems.Description, ReceiptItems.ChargeTotal, Documents.DocNumber, Instruments.Name AS Instrument, ReceiptInputs.Value AS Pages FROM (((ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID) LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID AND FeeInputID = 1) LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID) LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE ReceiptItems.ReceiptID = " & _receiptId
            oleDbCmd.CommandText = strSql
            dr = oleDbCmd.ExecuteReader

            ' step through every returned record
            While dr.Read

                ' add to total fees
                tmpFee = dr("ChargeTotal") & ""
                dblTotalFees += tmpFee

                ' get number of pages
                numPages = Val(dr("Pages").ToString)

                ' create data row and populate
                row = tbl.NewRow
                If numPages = 1 Then
                    row("Pages") = numPages & " page"
                Else
                    row("Pages") = numPages & " pages"
                End If
                row("Fees") = Format(tmpFee, "Currency")
                ' Items with no document (DocID null or 0) show their own description and a blank
                ' document number; document items show "Doc# " plus the number and the instrument
                ' name.
                If Val(dr("DocID") & "") = 0 Then
                    row("DocNumber") = ""
                    row("Instrument") = dr("Description") & ""
                Else
                    row("DocNumber") = "Doc# " & dr("DocNumber") & ""
                    row("Instrument") = dr("Instrument") & ""
                End If

                ' add to data table
                tbl.Rows.Add(row)
            End While
            dr.Close()

            ' get total refunds for change amount
            strSql = "SELECT Sum(Amount) as Total FROM Transactions WHERE ReceiptID = " & _receiptId & " AND Void = <FALSE /> AND TransactionType = 'Refund'"
            ' Queries holding the <FALSE /> or <TRUE /> tokens go through SQLCompat before
            ' running; the earlier SELECTs contain no such tokens and run as written.
            oleDbCmd.CommandText = SQLCompat(strSql)
            ' When no rows match, Sum yields DBNull, which & "" turns into an empty string, so the
            ' total falls back to 0.
            res = oleDbCmd.ExecuteScalar & ""
            If res <> "" Then
                dblChange = CDbl(res)
            Else
                dblChange = 0
            End If

            ' get total payments for amount received
            strSql = "SELECT Sum(Amount) AS Total FROM Transactions WHERE ReceiptID = " & _receiptId & " AND Void = <FALSE /> AND Amount > 0"
            ' Amount received sums only non-void transactions with a positive amount, so negative
            ' amounts are excluded.
            oleDbCmd.CommandText = SQLCompat(strSql)
            res = oleDbCmd.ExecuteScalar & ""
            If res <> "" Then
                dblAmountReceived = CDbl(res)
            Else
                dblAmountReceived = 0
            End If

            ' update total fees, change, and amount received on report
            re.lblTotalFees.Text = Format(dblTotalFees, "Currency")
            re.lblAmountReceived.Text = Format(dblAmountReceived, "Currency")
            ' Change is shown without its sign: a refund total of -5.25 displays as 5.25 in
            ' currency format.
            re.lblChange.Text = Format(Math.Abs(dblChange), "Currency")

            ' update receipt as having been printed
            strSql = "UPDATE Receipts SET Printed = <TRUE /> WHERE ReceiptID = " & _receiptId
            oleDbCmd.CommandText = SQLCompat(strSql)
            ' The receipt is marked printed before the PDF is built or sent, so a send that later
            ' fails still leaves it marked.
            oleDbCmd.ExecuteNonQuery()
            Finally
                If dr IsNot Nothing Then dr.Close()
                oleDbCmd.Dispose()
                oleDbCon.Close()
                oleDbCon.Dispose()
            End Try

            ' databind document
            re.DataSource = tbl
            re.PrintingSystem.ShowMarginsWarning = False
            re.Name = "MelriBex Receipt"

            Dim pdfStream As New MemoryStream
            ' ExportToPdf leaves the stream positioned after the written PDF; _EmailReceipt
            ' rewinds it before attaching.
            re.ExportToPdf(pdfStream)
            Dim x As Exception = _EmailReceipt(pdfStream)

            If x IsNot Nothing Then
                Throw x
            End If

        End Sub

        ''' <summary>
        ''' Exports a rendered section document to an in-memory PDF whose author is the user name
        ''' from My.User and whose subject and title are blank, then rewinds it for the caller.
        ''' </summary>
        Private Function _GetRedactedPdf(ByVal reportDocument As GrapeCity.ActiveReports.Document.SectionDocument) As Stream

            Dim pdfExport = New GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport()
            pdfExport.Options.Application = "MelriBex"
            pdfExport.Options.Author = My.User.Name
            pdfExport.Options.Subject = ""
            pdfExport.Options.Title = ""
            Dim pdfStream As New MemoryStream
            pdfExport.Export(reportDocument, pdfStream)

            pdfStream.Position = 0
            Return pdfStream
        End Function

#End Region

#End Region

        ''' <summary>
        ''' Shared by both constructors; the receipt printer is read from workstation options at
        ''' construction time, not when emailing.
        ''' </summary>
        Private Sub _LoadFields(ByVal receiptId As Integer, ByVal receiptFormat As String, ByVal receiptNumber As String, ByVal toEmailAdrress As String, ByVal customerName As String)
            _receiptPrinter = AppOptions.GetOptionByWorkstation("receipt_printer")
            _receiptId = receiptId
            _receiptFormat = receiptFormat
            _receiptNumber = receiptNumber
            _sendToEmailAddress = toEmailAdrress
            _customerName = customerName
        End Sub


        ''' <summary>
        ''' Sends only when the user's email_confirm option is exactly "yes"; the note goes from the
        ''' sender to the sender's own address and repeats the recipient, customer, send time,
        ''' subject and body.
        ''' </summary>
        Private Sub _SendConfirmation(ByVal fromAddress As System.Net.Mail.MailAddress, ByVal subject As String, ByVal body As String)
            Dim receiptConfirm As String = AppOptions.GetOptionByUser("email_confirm", CurrentUser.UserID)
            If Not receiptConfirm = "yes" Then Exit Sub
            Dim mailMessage As New System.Net.Mail.MailMessage
            mailMessage.Subject = "MelriBex Email Confirmation"
            mailMessage.Body = "Receipt #" & _receiptNumber & " was sent by email to " & _customerName & " at " & _sendToEmailAddress & " on " & Now.ToShortDateString & " at " & Now.ToShortTimeString & "." & Environment.NewLine & Environment.NewLine & "Message Subject: " & Environment.NewLine & subject & " " & Environment.NewLine & Environment.NewLine & "Message Body: " & Environment.NewLine & body
            mailMessage.To.Add(fromAddress.Address)
            mailMessage.From = fromAddress
            Me._smtpClient.Send(mailMessage)
        End Sub

    End Class
End Namespace
