Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' What the document windows ask before opening, deleting or re-opening a document: whether it
''' exists, whether an instrument of it is restricted, and whether a window shows it; and the page
''' shown for an image file that is missing.
''' </summary>
Public Module DocumentsModule

    Public Function DocExists(ByVal docID As Integer) As Boolean
        Return CInt(Scalar("SELECT COUNT(*) FROM Documents WHERE DocID = ?", docID)) > 0
    End Function

    ''' <summary>True when any instrument of the document is of a restricted instrument type.</summary>
    Public Function IsDocRestricted(ByVal docID As Integer) As Boolean
        Return CInt(Scalar("SELECT COUNT(*) FROM DocInstruments di INNER JOIN Instruments i ON i.InstrumentID = di.InstrumentID WHERE di.DocID = ? AND i.Restricted = 1", docID)) > 0
    End Function

    ''' <summary>True when a document window of the main window shows the document.</summary>
    Public Function IsDocumentOpen(ByVal docID As Integer) As Boolean
        If MainForm Is Nothing Then Return False
        For Each f As Form In MainForm.MdiChildren
            If f.GetType.ToString = "BrateNo.frmDocument" AndAlso CObj(f).lDocID = docID Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Whether the document is checked out, as the document window checks it out: an unexpired
    ''' checkout not checked in; with ignoreSelfCheckout this user's own on this workstation does not
    ''' count. Unless quiet, the user is told who holds it.
    ''' </summary>
    Public Function IsDocCheckedOut(ByVal docID As Integer, ByVal ignoreSelfCheckout As Boolean, ByVal quiet As Boolean) As Common.POCO.CheckoutResponse
        Dim held = New Services.DocumentService(SqlConnectionString).IsDocumentCheckedOut(New Common.Criteria.DocumentCheckoutCriteria With {
            .DocumentId = docID, .IgnoreSelfCheckout = ignoreSelfCheckout, .UserId = CurrentUser.UserID, .ApplicationId = ApplicationId, .MachineName = GetMachineName()})
        If held.IsCheckedOut AndAlso Not quiet Then
            MessageBox.Show("This document is checked out by " & held.UserFullName & " on " & held.Workstation & ".", "Document Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return held
    End Function

    ''' <summary>What is shown and printed for a page whose image file is missing: a white page naming the file.</summary>
    Public Function GetImageNotFound(ByVal path As String) As Bitmap
        Dim page As New Bitmap(850, 1100)
        Using g = Graphics.FromImage(page), font As New Font("Arial", 14, FontStyle.Bold), small As New Font("Arial", 9)
            g.Clear(Color.White)
            g.DrawString("Image Not Found", font, Brushes.Black, New RectangleF(50, 450, 750, 40), New StringFormat With {.Alignment = StringAlignment.Center})
            g.DrawString(path, small, Brushes.DimGray, New RectangleF(50, 500, 750, 100), New StringFormat With {.Alignment = StringAlignment.Center})
        End Using
        Return page
    End Function

    Private Function Scalar(ByVal sql As String, ByVal docID As Integer) As Object
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand(sql, cn)
            cn.Open()
            cmd.Parameters.AddWithValue("?", docID)
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Module
End Namespace
