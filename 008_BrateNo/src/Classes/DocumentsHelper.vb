' Opens a document in an MDI child window of MainForm, reusing a window that already shows it.
' Image availability is checked first. Then MainForm's children are scanned for a frmDocument with
' the same id. Only when none matches are restriction and existence checked before a new window is
' created, loaded and shown.
Namespace BrateNo.Classes
Public NotInheritable Class DocumentsHelper
	
	Private Sub New()		
	End Sub
	
    Public Overloads Shared Sub OpenDocument(ByVal documentId As Integer, ByVal owner As Form)

        Dim blnDocOpen As Boolean = False
        Dim lanInUse As Boolean = False
        If Not CanOpenDoc(documentId) Then

            MessageBox.Show("Document could not be opened because one or more images are in use.", "Open Document", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            lanInUse = True
        End If

        If Not lanInUse Then

            Dim myForm As Form

            For Each myForm In MainForm.MdiChildren
                ' The runtime type is compared by its full name string, so subclasses of
                ' frmDocument do not match.
                If myForm.GetType.ToString = "BrateNo.frmDocument" Then
                    If CType(myForm, frmDocument).lDocID = documentId Then
                        ' The loop carries on after a match, so every open window for this id is
                        ' activated and the last one ends up in front.
                        myForm.Activate()
                        blnDocOpen = True
                    End If
                End If
            Next
            If Not blnDocOpen Then
                ' Restriction is tested before existence, so users without view_res see the
                ' restriction message for a restricted id.
                If DocumentsModule.IsDocRestricted(documentId) AndAlso ((CurrentUser.HasRights("view_res")) = False) Then
                    ShowToast("That document is restricted.", 4000)
                ElseIf Not DocumentsModule.DocExists(documentId) Then
                    ShowToast("Document not found.", 4000)
                Else
                    Dim newChild As New frmDocument
                    newChild.OpenedFrom = EnumsAndStructs.DocOpenSource.Grid
                    newChild.FromWorkflow = False
                    newChild.OpenDoc(CStr(documentId))
                    newChild.MdiParent = MainForm
                    ' Owner is optional; passing Nothing leaves the new window without an owner.
                    If owner IsNot Nothing Then newChild.Owner = owner
                    newChild.Show()
                End If

            End If
        End If
	End Sub

End Class
End Namespace
