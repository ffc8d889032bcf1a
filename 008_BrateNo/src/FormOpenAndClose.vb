' Finds or opens MDI child windows under MainForm for titles, documents, receipts, adjustments and
' POAs. Each Open routine first scans MainForm.MdiChildren for a form of the matching type whose
' record ID equals the one asked for. If it finds one, it activates that form and stops. Only when
' nothing matches does it create a new form, load the record, set MdiParent and call Show, in that
' order. OpenDocument runs extra checks around this: a checkout check for workflow sources, an
' image-in-use check, and rights and existence checks before creating a window. The start page,
' reached by casting MainForm to frmMain, handles eRecording updates and Torrens requests.
Option Explicit On
Imports BrateNoNotificationModule
Imports CSA.Titles.Domain
Imports BrateNo.Forms.Titles
Imports BrateNo.Forms.ReceiptingAndPayments
Imports BrateNo.Services

Namespace BrateNo
Module FormOpenAndClose


    ''' <summary>
    ''' CType throws InvalidCastException if MainForm is not a frmMain, so every caller of this
    ''' property needs the main window to be that type.
    ''' </summary>
    Private ReadOnly Property StartPageForm() As frmStartPage
        Get
            Return CType(MainForm, frmMain).fStart
        End Get
    End Property

    ''' <summary>
    ''' Hands the notification to the start page, which refreshes its eRecording grid and counts.
    ''' </summary>
    Public Sub UpdateERecording(ByRef currentRecordNotification As ERecordingNotification)
        StartPageForm.UpdateERecordingGridAndCounts(currentRecordNotification)
    End Sub


    ''' <summary>
    ''' An open title is matched by the ID of the Title object bound to the form's TitleBinding, not
    ''' by a field on the form.
    ''' </summary>
    Public Sub OpenTitle(titleId As Integer)
        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is TitleForm Then
                Dim m As TitleForm = f
                If CType(m.TitleBinding.DataSource, Title).ID = titleId Then
                    m.Activate()
                    Exit Sub
                End If
            End If
        Next

        Dim msg As New TitleForm
        ' IsBinding stays True while the title loads and the form is first shown, and is cleared
        ' only after Show returns.
        msg.IsBinding = True
        msg._LoadTitle(titleId)
        msg.MdiParent = MainForm
        msg.Show()
        msg.IsBinding = False

    End Sub


    ''' <summary>
    ''' Grid as the source means no checkout check, no owner and no unlock.
    ''' </summary>
    Public Sub OpenDocument(documentId As Integer)
        OpenDocument(documentId, DocOpenSource.Grid)

    End Sub

    Public Sub OpenDocument(documentId As Integer, documentOpenSource As DocOpenSource, Optional owner As Object = Nothing, Optional unlockForm As Boolean = False)
        Dim foundDoc As New Boolean
        Dim IsFromWorkflow = False

        ' Only these five queue sources count as workflow. For them, a document that is already
        ' checked out is skipped silently, with no message.
        If documentOpenSource = DocOpenSource.IndexQueue Or documentOpenSource = DocOpenSource.ReturnQueue Or documentOpenSource = DocOpenSource.ScanQueue Or documentOpenSource = DocOpenSource.ValidationQueue Or documentOpenSource = DocOpenSource.OtherWorkflow Then
            IsFromWorkflow = True

            'Dont allow the document to be opened if its already checked out. 
            Dim isCheckedOut As Common.POCO.CheckoutResponse = DocumentsModule.IsDocCheckedOut(documentId, True, True)

            If isCheckedOut.IsCheckedOut = True Then
                Exit Sub
            End If

        End If

        ' This check runs before the search for an open window, so a document already on screen is
        ' also refused while its images are in use.
        If Not CanOpenDoc(documentId) Then
            MessageBox.Show("Document could not be opened because one or more images are in use.", "Open Document", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is frmDocument Then
                Dim m As frmDocument = f
                If m.lDocID = documentId Then
                    m.Activate()
                    foundDoc = True
                    ' unlockForm also applies when an existing window is reused, not only to new
                    ' windows.
                    If unlockForm Then
                        m.UnlockDoc()
                    End If
                    Exit Sub
                End If
            End If
        Next

        If foundDoc = False Then
            ' The restriction and existence checks are reached only when no window for the
            ' document is open yet.
            If DocumentsModule.IsDocRestricted(documentId) AndAlso Not CurrentUser.HasRights("view_res") Then
                    ShowToast("That document is restricted.", 4000)
                    Exit Sub
                End If

                If Not DocumentsModule.DocExists(documentId) Then
                    ShowToast("Document not found.", 4000)
                    Exit Sub
                End If

            Dim msg As New frmDocument
            msg.OpenedFrom = documentOpenSource
            msg.OpeningOwner = owner
            msg.FromWorkflow = IsFromWorkflow
            ' The document loads, taking its ID as a string, before the form gets its MDI parent
            ' and is shown. UnlockDoc runs only after Show.
            msg.OpenDoc(CStr(documentId))
            msg.MdiParent = MainForm
            msg.Show()

            If (unlockForm) Then
                msg.UnlockDoc()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes the first matching document window. If none is open, it does nothing.
    ''' </summary>
    Public Sub CloseDocument(documentId As Integer)
        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is frmDocument Then
                Dim m As frmDocument = f
                If m.lDocID = documentId Then
                    m.Close()
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Public Sub OpenAdjustment(receiptId As Long)
        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is AdjustmentReceiptForm Then
                Dim m As AdjustmentReceiptForm = f
                ' ReceiptId is nullable, so adjustment forms with no receipt never match.
                If m.ReceiptId.HasValue AndAlso m.ReceiptId.Value = receiptId Then
                    m.Activate()
                    Return
                End If
            End If
        Next

        ' A new adjustment form gets its data from ReceiptService, using SqlConnectionString,
        ' before the form is built.
        Dim service As New ReceiptService(SqlConnectionString)
        Dim adjustment = service.GetAdjustmentReceipt(receiptId)
        Dim adjustmentForm As New AdjustmentReceiptForm(adjustment, False)
        adjustmentForm.MdiParent = MainForm
        adjustmentForm.Show()

    End Sub

    Public Sub OpenReceipt(receiptId As Long)
        Dim foundReceiptForm As Boolean = False
        Dim m As frmReceipt
        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is frmReceipt Then
                m = f
                If m.iReceiptID = receiptId Then
                    m.Activate()
                    foundReceiptForm = True
                    Exit For
                End If
            End If
        Next

        ' The flag replaces an early Return, so the new-form branch runs only when the loop found
        ' no match.
        If Not foundReceiptForm Then
            m = New frmReceipt
            m.OpenReceipt(CInt(receiptId))
            m.MdiParent = MainForm
            m.Show()
        End If
    End Sub

    ''' <summary>
    ''' cashDrawerId, which defaults to 0, is set only on a newly created form. An existing POA
    ''' window keeps the drawer it already has.
    ''' </summary>
    Public Sub OpenPOA(receiptId As Long, Optional cashDrawerId As Integer = 0)
        For Each f As Form In MainForm.MdiChildren
            If TypeOf f Is POAForm Then
                Dim m As POAForm = f
                If m.ReceiptId = receiptId Then
                    m.Activate()
                    Return
                End If
            End If
        Next
        Dim ex As New POAForm
        ex.CashDrawerId = cashDrawerId
        ex.OpenPOA(CInt(receiptId))
        ex.MdiParent = MainForm
        ex.Show()
    End Sub

#If TORRENS Then ' No Torrens window is in the files (README).
    ''' <summary>
    ''' Passes the certificate to the start page form.
    ''' </summary>
    Public Sub OpenTorrens(certificateId As Integer)
        StartPageForm.OpenTorrens(certificateId)
    End Sub
#End If

End Module
End Namespace
