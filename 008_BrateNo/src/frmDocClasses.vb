Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' The classes of the owning document: every class of the Classes table with a check box, the
''' document's own (its colClasses) checked. OK hands the checked ones back to the document.
''' </summary>
Public Class frmDocClasses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item is a ClassItem wrapping one class. CheckOnClick lets a single click toggle its
    ''' tick.
    ''' </summary>
    Friend WithEvents lstClasses As New CheckedListBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Me.Text = "Document Classes"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(300, 330)
        lstClasses.SetBounds(10, 10, 280, 275)
        lstClasses.CheckOnClick = True
        btnOK.Text = "OK"
        btnOK.SetBounds(134, 295, 75, 25)
        btnCancel.Text = "Cancel"
        btnCancel.SetBounds(215, 295, 75, 25)
        ' Only Cancel gets a fixed DialogResult. OK sets its own in btnOK_Click after handing the
        ' ticks back.
        btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {lstClasses, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmDocClasses_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The dialog must be shown with a frmDocument as its Owner, because the document's classes
        ' and edit flag are read through this cast.
        Dim frm As frmDocument = CType(Me.Owner, frmDocument)
        ' Holds the ids of the classes the document already has. A Nothing colClasses leaves this
        ' list empty, so no box starts ticked.
        Dim current As New List(Of Long)
        If frm.colClasses IsNot Nothing Then
            For Each ci As EnumsAndStructs.ClassInfo In frm.colClasses
                current.Add(ci.ClassID)
            Next
        End If

        ' Every class is listed in name order, read over the shared connection, which
        ' ExecuteReader needs to be open.
        Dim cmd As New OleDbCommand("SELECT ClassID, ClassName FROM Classes ORDER BY ClassName", SharedConnection)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Do While rs.Read
            Dim ci As New EnumsAndStructs.ClassInfo
            ci.ClassID = rs("ClassID")
            ' Appending "" turns a DBNull name into an empty string.
            ci.ClassName = rs("ClassName") & ""
            ' The second argument ticks the item when its id is among the document's current
            ' classes.
            lstClasses.Items.Add(New ClassItem(ci), current.Contains(ci.ClassID))
        Loop
        rs.Close()
        cmd.Dispose()
        ' Outside edit mode the list is only shown.
        lstClasses.Enabled = frm.bEditMode
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim frm As frmDocument = CType(Me.Owner, frmDocument)
        ' Outside edit mode, OK only closes the dialog and the document's classes stay as they
        ' were.
        If frm.bEditMode Then
            ' colClasses is replaced by a new Collection holding only the ticked classes, in list
            ' order, and the document is marked changed.
            Dim classes As New Collection
            For Each item As ClassItem In lstClasses.CheckedItems
                classes.Add(item.Info)
            Next
            frm.colClasses = classes
            frm.bDirty = True
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wraps a class so the list shows its name through ToString while keeping the whole ClassInfo
    ''' for OK to hand back.
    ''' </summary>
    Private Class ClassItem
        Public ReadOnly Info As EnumsAndStructs.ClassInfo
        Public Sub New(ByVal info As EnumsAndStructs.ClassInfo)
            Me.Info = info
        End Sub
        Public Overrides Function ToString() As String
            Return Info.ClassName
        End Function
    End Class

End Class
End Namespace
