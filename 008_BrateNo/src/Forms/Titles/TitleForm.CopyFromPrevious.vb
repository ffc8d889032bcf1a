' Writes a title's return-to address and related-document links to the document database, and
' fills the current title from the user's most recent title or lien. _UpdateDoc opens its own data
' context, stages address updates and new RelatedDoc rows, and commits them all in one
' SubmitChanges call. The copy methods read the user's most recent records through _repo and write
' into the shared _title object. They then refresh the lien repeater or reload the dependent
' seller or return-to fields. The remaining helpers loop over the liens or the repeater items.
Imports CSA.Titles
Imports Atalasoft.dotImage.WinControls
Imports Atalasoft.dotImage.PdfDocument
Imports Atalasoft.dotImage.ReadWrite
Imports Atalasoft.dotImage
Imports System.Windows.Forms
Imports BrateNo.Objects
Imports Atalasoft.dotImage.OCR
Imports DocumentFactory
Imports CSA.Common
Imports System.Linq
Imports System.Data.Linq
Imports System.Windows.Threading
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' For every document whose DocID equals the title's, copies the return-to address and then
    ''' adds any missing related-document links. Nothing is written until the final SubmitChanges.
    ''' If no document matches, the loop never runs and nothing changes.
    ''' </summary>
    Private Sub _UpdateDoc()
        Dim dc As New ServerDataDC
        For Each d In (From cd In dc.Documents Where cd.DocID = _title.DocID)
            ' do the address update first
            d.ReturnTo = _title.ReturnToName
            d.ReturnAdd1 = _title.ReturnToAddress1
            d.ReturnAdd2 = _title.ReturnToAddress2
            d.ReturnCity = _title.ReturnToCity
            d.ReturnState = _title.ReturnToState
            d.ReturnZip = _title.ReturnToZip

            ' These are the relations owned by this document, through its DocID. They are used
            ' both to skip a prior title that is already linked and to number the new link.
            Dim rdlist = (From rd In dc.RelatedDocs Where rd.DocID = d.DocID)

            ' The prior title is linked only when three things hold: something other than "MSO"
            ' remains in its number, the IndexPriorTitle option reads exactly "yes", and no
            ' relation of this document already carries that number. For example, "MSO" alone
            ' becomes "" and is skipped, while "MSO123" leaves "123" and passes.
            If _title.PriorTitleNumber.Replace("MSO", "") <> "" AndAlso _
            AppOptions.GetOption(CSA.Titles.Options.Keys.IndexPriorTitle) = "yes" AndAlso _
            Not (From ed In rdlist Where ed.RelatedDocNumber = _title.PriorTitleNumber).Any() Then
                ' the related document is added to the system based on whether the prior title document exists or not
                ' add the prior title record if it is determined that it was not previously added
                Dim sortOrder As Integer?
                ' The new sort order follows the highest existing one, so orders 1, 2 and 3 give
                ' 4. When the maximum has no value, numbering starts at 1.
                sortOrder = (From ed In rdlist).Max(Function(ed) ed.SortOrder)

                If Not sortOrder.HasValue Then
                    sortOrder = 1
                Else
                    sortOrder += 1
                End If


                ' This stays 0 when no document carries the prior title number, so the link is
                ' then stored by number alone.
                Dim priorTitleDocId As Integer = 0
                Dim dp = (From p In dc.Documents Where p.DocNumber = _title.PriorTitleNumber)
                If dp.Any() Then
                    priorTitleDocId = dp.First.DocID
                End If

                dc.RelatedDocs.InsertOnSubmit(New RelatedDoc With {.DocID = d.DocID,
                .RelatedDocID = priorTitleDocId,
                .RelatedDocNumber = _title.PriorTitleNumber,
                .RelationID = 0,
                .RelatedBook = "",
                .RelatedPage = "",
                .PartialRelease = False,
                .FullRelease = False,
                .Released = False,
                .SortOrder = sortOrder}
                )
                sortOrder += 1

            End If

            ' These are the relations pointing at this document through RelatedDocID, the reverse
            ' direction of rdlist. A lien document already in this set is not linked a second
            ' time.
            Dim rdl = (From rd In dc.RelatedDocs Where rd.RelatedDocID = d.DocID)

            ' now add the related document for the lien itself
            ' add all the liens attached to the document to the system
            For Each lien In _title.Liens
                ' The option is read for each lien. When it is not "yes", no lien links are made.
                If AppOptions.GetOption(CSA.Titles.Options.Keys.IndexLienDocument) = "yes" Then
                    For Each rd In (From ld In dc.Documents Where ld.DocID = lien.DocID)

                        ' updated to use the related documents LINQ query to see if this related document was added previously
                        If Not (From ed In rdl Where ed.DocID = rd.DocID).Any() Then
                            ' the relation must be saved after the parent is created but within the same database context
                            ' there will be no need the resolve the ID because the parent object has a 1:M relationship with
                            ' the child object

                            'determine the next sortOrder value
                            Dim sortOrder As Integer?
                            ' Sort order is numbered within the lien document's own relations, not
                            ' this document's, because the new row belongs to the lien document.
                            sortOrder = (From rdd In dc.RelatedDocs Where rdd.DocID = rd.DocID).Max(Function(rdd) rdd.SortOrder)

                            If Not sortOrder.HasValue Then
                                sortOrder = 1
                            Else
                                sortOrder += 1
                            End If
                            ' The link runs from the lien document to this title document, the
                            ' opposite direction to the prior-title link above.
                            dc.RelatedDocs.InsertOnSubmit(New RelatedDoc With {.DocID = rd.DocID,
                                .RelatedDocID = d.DocID, 'd = the document obtained in the loop earlier
                                .RelatedDocNumber = d.DocNumber,
                                .RelationID = 0,
                                .RelatedBook = "",
                                .RelatedPage = "",
                                .PartialRelease = False,
                                .FullRelease = False,
                                .Released = False,
                                .SortOrder = sortOrder}
                                )
                        End If
                    Next
                End If
            Next
        Next
        ' One commit covers the address updates and every staged insert.
        dc.SubmitChanges()
    End Sub

    ''' <summary>
    ''' Copies one group of fields from the current user's most recent title into _title. The group
    ''' is chosen by the exact lowercase key "owner", "seller", "trust" or "return"; any other
    ''' string changes nothing.
    ''' </summary>
    Private Sub _CopyFromPrevious(ByVal elementGroup As String)

        Dim previousTitle As CSA.Titles.Domain.Title = _repo.Titles.GetMostRecentTitle(modMain.CurrentUser.UserID)

        If elementGroup = "owner" Then
            _title.OwnerName = previousTitle.OwnerName
            _title.OwnerName2 = previousTitle.OwnerName2
            _title.OwnerAddress1 = previousTitle.OwnerAddress1
            _title.OwnerAddress2 = previousTitle.OwnerAddress2
            _title.OwnerCity = previousTitle.OwnerCity
            _title.OwnerState = previousTitle.OwnerState
            _title.OwnerZip = previousTitle.OwnerZip
        ElseIf elementGroup = "seller" Then
            _title.SellerName = previousTitle.SellerName
            _title.SellerName2 = previousTitle.SellerName2
            _title.SellerAddress1 = previousTitle.SellerAddress1
            _title.SellerAddress2 = previousTitle.SellerAddress2
            _title.SellerCity = previousTitle.SellerCity
            _title.SellerState = previousTitle.SellerState
            _title.SellerZip = previousTitle.SellerZip
            _title.SellerCustomerId = previousTitle.SellerCustomerId
            ' This runs only after every seller field, the customer id included, has been
            ' assigned.
            _LoadSeller()
        ElseIf elementGroup = "trust" Then
            _title.Trust1 = previousTitle.Trust1
            _title.Trust2 = previousTitle.Trust2
            _title.Trust3 = previousTitle.Trust3
            _title.Trust4 = previousTitle.Trust4
        ElseIf elementGroup = "return" Then
            _title.ReturnToName = previousTitle.ReturnToName
            ' backward compatibility.   
            ' Long Return was removed from the UI, but a ton of add ins use it.
            _title.LongReturn = previousTitle.ReturnToName
            _title.ReturnToAddress1 = previousTitle.ReturnToAddress1
            _title.ReturnToAddress2 = previousTitle.ReturnToAddress2
            _title.ReturnToAddress3 = previousTitle.ReturnToAddress3
            _title.ReturnToCity = previousTitle.ReturnToCity
            _title.ReturnToState = previousTitle.ReturnToState
            _title.ReturnToZip = previousTitle.ReturnToZip
            _title.ReturnToPhone = previousTitle.ReturnToPhone
            _title.ReturnToCustomerId = previousTitle.ReturnToCustomerId
            ' The return-to group keeps the same order: all of its fields, the customer id
            ' included, are set before the reload.
            _LoadReturnTo()
        End If

    End Sub

    ''' <summary>
    ''' Appends a new lien built from the user's most recent lien, keeping its DocID, amount,
    ''' holder, pages, lines and notes. All release state is reset, and the lien is marked as copied
    ''' and created by the current user. When there is no previous lien, nothing happens.
    ''' </summary>
    Private Sub _CopyPreviousLiens()

        Dim previousLien As CSA.Titles.Domain.TitleLien = _repo.Liens.GetMostRecentLien(modMain.CurrentUser.UserID)
        If previousLien Is Nothing Then Exit Sub

        Dim lien As New CSA.Titles.Domain.TitleLien
        lien.DocID = previousLien.DocID
        lien.Amount = previousLien.Amount
        lien.LienHolder = previousLien.LienHolder
        ' A missing count becomes 0, so Nothing gives 0 while 2 stays 2.
        lien.NumberOfTitles = If(previousLien.NumberOfTitles.HasValue, previousLien.NumberOfTitles, 0)
        lien.Pages = previousLien.Pages
        lien.Line1 = previousLien.Line1
        lien.Line2 = previousLien.Line2
        lien.Line3 = previousLien.Line3
        lien.Line4 = previousLien.Line4
        lien.Notes = previousLien.Notes
        lien.Released = False
        lien.ReleaseDateTime = Nothing
        lien.OriginalReleaseDate = Nothing
        lien.OriginalReleased = False
        lien.RecreateDocument = False

        lien.CopiedLien = True

        lien.CreatedBy = modMain.CurrentUser.UserID
        _title.TitleLiens.Add(lien)

        ' Both the repeater and its item template are refreshed so that the added lien is shown.
        Me.LienRepeater.Refresh()
        Me.LienRepeater.ItemTemplate.Refresh()

        ' When the copy is the only lien, the holder combo's Leave handler is called directly,
        ' with no event arguments, as if the user had left that field.
        If _title.TitleLiens.Count = 1 Then
            LienHolderComboBox_Leave(Me.LienHolderComboBox, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Overwrites only the four text lines of the lien at the repeater's current item index with
    ''' those of the user's most recent lien; the rest of that lien is kept.
    ''' </summary>
    Private Sub _CopyPreviousLienLines()

        Dim previousLien As CSA.Titles.Domain.TitleLien = _repo.Liens.GetMostRecentLien(modMain.CurrentUser.UserID)
        If previousLien Is Nothing Then Exit Sub

        _title.TitleLiens.ElementAtOrDefault(Me.LienRepeater.CurrentItemIndex).Line1 = previousLien.Line1
        _title.TitleLiens.ElementAtOrDefault(Me.LienRepeater.CurrentItemIndex).Line2 = previousLien.Line2
        _title.TitleLiens.ElementAtOrDefault(Me.LienRepeater.CurrentItemIndex).Line3 = previousLien.Line3
        _title.TitleLiens.ElementAtOrDefault(Me.LienRepeater.CurrentItemIndex).Line4 = previousLien.Line4

    End Sub

    ''' <summary>
    ''' Assigns each lien's Amount to itself, which leaves the data unchanged, so any effect comes
    ''' from the Amount setter. A null lien list is skipped.
    ''' </summary>
    Private Sub _ForceLienRepeaterRedraw()

        If Not _title.TitleLiens Is Nothing Then
            For Each lien In _title.TitleLiens
                lien.Amount = lien.Amount
            Next
        End If

    End Sub

    ''' <summary>
    ''' Hides the create-new-lien check box in every repeater item. It selects each index in turn
    ''' and finds that item's own copy of the control by the template control's name. Afterwards the
    ''' current index is left on the last item, and with no items nothing changes.
    ''' </summary>
    Private Sub _HideCreateNewLienCheckBox()

        For i As Integer = 0 To Me.LienRepeater.ItemCount - 1 Step 1
            Me.LienRepeater.CurrentItemIndex = i
            If Not Me.LienRepeater.CurrentItem Is Nothing Then
                Me.LienRepeater.CurrentItem.Controls(Me.CreateNewLienCheckBox.Name).Visible = False
            End If

        Next

    End Sub

End Class
End Namespace
