' Lets a user view, add, edit and switch the active state of one kind of title lookup value: body
' types, brands, colors, makes, models or odometer flags, chosen by the Lookup property before the
' form loads. LoadData fills the list view from the matching repository collection, stores each
' domain object in its item's Tag and collects the codes in codeList. UpdateEnabledState then
' reads the selected item's Tag to set bActive and the button states. Add and edit open a
' TitleSingleLookup dialog; each OK result and each enable/disable toggle reloads the list and
' passes the lookup type to UpdateTitlesLookups.
Imports CSA.Titles

Namespace BrateNo
Public Class TitleEditLookup

    ''' <summary>
    ''' One repository instance serves every load and update on this form and is also handed to the
    ''' edit dialog, so both work through the same object.
    ''' </summary>
    Dim repo As New CSA.Titles.Data.Repository
    
    ''' <summary>
    ''' Codes of the rows currently listed, rebuilt on every LoadData and assigned to the add/edit
    ''' dialog through its Codes property. Brand codes are converted to strings first, so it holds
    ''' strings for every lookup type.
    ''' </summary>
    Dim codeList As New List(Of String)
    ''' <summary>
    ''' Active state of the last single selected row, which gates editing by button and by
    ''' double-click. LoadData resets it to False, but an empty selection does not clear it, so
    ''' btnEdit also checks the selection count.
    ''' </summary>
    Dim bActive As Boolean
    
    ''' <summary>
    ''' Must be set before the form loads, since every handler branches on it through its backing
    ''' field _lookup. A value outside the six handled cases leaves the list empty and the labels at
    ''' their designer text.
    ''' </summary>
    Public Property Lookup As CSA.Titles.Domain.LookupType
    
    Private Sub TitleEditLookup_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The shared connection is opened only if it has not been initialized yet, using the
        ' current server and database.
        If DataManager.ConnectionInitialized = False Then
            DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
        End If
        LoadData()
        ' LoadData already ends by calling UpdateEnabledState; with nothing selected yet, both
        ' calls leave Edit and Disable unavailable.
        UpdateEnabledState()
        
    End Sub
    
    Sub LoadData()
        
        ' Clearing both the rows and codeList keeps them in step, so the codes handed to the
        ' dialog match exactly what is shown.
        lvwLookups.Items.Clear()
        codeList.Clear()
        
        Select Case _lookup
        Case CSA.Titles.Domain.LookupType.TitleBodies
            lblTitle.Text = "Titles Lookup Values - Body Types"
            lblSubtitle.Text = "Manage lookup values for title body types"
            
            ' Each case follows the same pattern: the domain object goes into Tag so later
            ' handlers can cast it back without another query, and inactive rows stay listed but
            ' are drawn in dim gray.
            Dim data = From p In repo.BodyTypes.GetAll
            For Each bt As CSA.Titles.Domain.TitleBodyType In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                lvItem.SubItems.Add(bt.Code)
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(bt.Code)
            Next

        Case CSA.Titles.Domain.LookupType.TitleBrands
            lblTitle.Text = "Titles Lookup Values - Brands"
            lblSubtitle.Text = "Manage lookup values for title brands"
            
            Dim data = From p In repo.Brands.GetAll
            For Each bt As CSA.Titles.Domain.TitleBrand In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                ' Brand codes are converted with CStr for both the subitem and codeList, unlike
                ' the other types, whose Code is added as is.
                lvItem.SubItems.Add(CStr(bt.Code))
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(CStr(bt.Code))
            Next

        Case CSA.Titles.Domain.LookupType.TitleColors
            lblTitle.Text = "Titles Lookup Values - Colors"
            lblSubtitle.Text = "Manage lookup values for title colors"
            
            Dim data = From p In repo.Colors.GetAll
            For Each bt As CSA.Titles.Domain.TitleColor In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                lvItem.SubItems.Add(bt.Code)
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(bt.Code)
            Next
            
        Case CSA.Titles.Domain.LookupType.TitleMakes
            lblTitle.Text = "Titles Lookup Values - Makes"
            lblSubtitle.Text = "Manage lookup values for title makes"
            
            Dim data = From p In repo.Makes.GetAll
            For Each bt As CSA.Titles.Domain.TitleMake In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                lvItem.SubItems.Add(bt.Code)
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(bt.Code)
            Next
            
        Case CSA.Titles.Domain.LookupType.TitleModels
            lblTitle.Text = "Titles Lookup Values - Models"
            lblSubtitle.Text = "Manage lookup values for title models"
            
            Dim data = From p In repo.Models.GetAll
            For Each bt As CSA.Titles.Domain.TitleModel In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                lvItem.SubItems.Add(bt.Code)
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(bt.Code)
            Next
            
        Case CSA.Titles.Domain.LookupType.TitleOdometerFlags
            lblTitle.Text = "Titles Lookup Values - Odometer Flags"
            lblSubtitle.Text = "Manage lookup values for title odometer flags"
            
            Dim data = From p In repo.OdometerFlags.GetAll
            For Each bt As CSA.Titles.Domain.TitleOdometerFlag In data.ToList
                Dim lvItem As New ListViewItem
                lvItem.Text = bt.Name
                lvItem.SubItems.Add(bt.Code)
                lvItem.Tag = bt
                If bt.Active.Value = False Then
                    lvItem.ForeColor = Color.DimGray
                End If
                lvItem.ImageIndex = 0
                lvwLookups.Items.Add(lvItem)
                
                'To avoid duplicate codes, do a lookup here...
                codeList.Add(bt.Code)
            Next
            
        End Select
        
        ' The list was just cleared, so no row is selected. Resetting bActive makes
        ' UpdateEnabledState disable Edit and show "Disable" on the toggle button.
        bActive = False
        UpdateEnabledState()
        
    End Sub
    
    Sub UpdateEnabledState()
        ' Only a single selection refreshes bActive and the toggle caption. With zero or several
        ' rows selected the earlier bActive stays, and the block below disables both buttons
        ' anyway.
        If lvwLookups.SelectedItems.Count = 1 Then
            Select Case _lookup
            Case CSA.Titles.Domain.LookupType.TitleBodies
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBodyType)
                bActive = bt.Active
                
            Case CSA.Titles.Domain.LookupType.TitleBrands
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBrand)
                bActive = bt.Active
                
            Case CSA.Titles.Domain.LookupType.TitleColors
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleColor)
                bActive = bt.Active
                
            Case CSA.Titles.Domain.LookupType.TitleMakes
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleMake)
                bActive = bt.Active
                
            Case CSA.Titles.Domain.LookupType.TitleModels
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleModel)
                bActive = bt.Active
                
            Case CSA.Titles.Domain.LookupType.TitleOdometerFlags
                Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleOdometerFlag)
                bActive = bt.Active
                
            End Select
            
            ' The caption names the action the toggle will take: an active row offers "Disable",
            ' an inactive row "Enable".
            If bActive = True Then
                btnDisable.Text = "Disable"
            Else
                btnDisable.Text = "Enable"
            End If
        End If
        
        Dim bSelected As Boolean = (lvwLookups.SelectedItems.Count = 1)
        ' Editing needs both a single selection and an active row. For example, one inactive row
        ' selected gives Edit disabled but the toggle enabled and labelled "Enable".
        If bActive = True Then
            btnEdit.Enabled = bSelected
        Else
            btnEdit.Enabled = False
        End If
        btnDisable.Enabled = bSelected
        
        ' Without a single selection the caption goes back to its default.
        If bSelected = False Then
           btnDisable.Text = "Disable" 
        End If
        
    End Sub

    ''' <summary>
    ''' Opens a blank dialog for a new value of the current lookup type, with Active pre-checked
    ''' and, for body types, VIN check too. Only an OK result reloads the list and refreshes the
    ''' lookups through UpdateTitlesLookups.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Using frm As New TitleSingleLookup
        
        Select Case _lookup
        Case CSA.Titles.Domain.LookupType.TitleBodies
            frm.DataUpdate = "Body"
            frm.chkActive.Checked = True
            frm.chkVinCheck.Checked = True
            
        Case CSA.Titles.Domain.LookupType.TitleBrands
            frm.DataUpdate = "Brand"
            frm.chkActive.Checked = True
            
        Case CSA.Titles.Domain.LookupType.TitleColors
            frm.DataUpdate = "Color"
            frm.chkActive.Checked = True
            frm.Codes = codeList
            
        Case CSA.Titles.Domain.LookupType.TitleMakes
            frm.DataUpdate = "Make"
            frm.chkActive.Checked = True
            
        Case CSA.Titles.Domain.LookupType.TitleModels
            frm.DataUpdate = "Model"
            frm.chkActive.Checked = True
            
        Case CSA.Titles.Domain.LookupType.TitleOdometerFlags
            frm.DataUpdate = "Odometer Flag"
            frm.chkActive.Checked = True
            
        End Select
        
        ' Codes is assigned here after the per-type setup, so the dialog receives the current
        ' codes whichever case ran.
        frm.Codes = codeList
        frm.ShowDialog(Me)
        
        ' Cancelling or closing the dialog any other way leaves the list untouched.
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            LoadData()
            UpdateTitlesLookups(_lookup)
        End If
        End Using
        
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' The button is enabled only for a single active selection, and this check repeats that
        ' rule before OpenSelectedLookup reads SelectedItems(0).
        If bActive = True Then
            OpenSelectedLookup()
        End If
    End Sub

    ''' <summary>
    ''' Flips Active on the selected row's object and saves it through the matching repository.
    ''' SelectedItems(0) needs one selected row, and the button is enabled only then. For example,
    ''' an active make becomes inactive, is saved, and after the reload shows in dim gray.
    ''' </summary>
    Private Sub btnDisable_Click(sender As Object, e As EventArgs) Handles btnDisable.Click

        Select Case _lookup
        Case CSA.Titles.Domain.LookupType.TitleBodies
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBodyType)
            bt.Active = Not bt.Active
            repo.BodyTypes.Update(bt)
            
        Case CSA.Titles.Domain.LookupType.TitleBrands
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBrand)
            bt.Active = Not bt.Active
            repo.Brands.Update(bt)
            
        Case CSA.Titles.Domain.LookupType.TitleColors
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleColor)
            bt.Active = Not bt.Active
            repo.Colors.Update(bt)
            
        Case CSA.Titles.Domain.LookupType.TitleMakes
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleMake)
            bt.Active = Not bt.Active
            repo.Makes.Update(bt)
            
        Case CSA.Titles.Domain.LookupType.TitleModels
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleModel)
            bt.Active = Not bt.Active
            repo.Models.Update(bt)
            
        Case CSA.Titles.Domain.LookupType.TitleOdometerFlags
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleOdometerFlag)
            bt.Active = Not bt.Active
            repo.OdometerFlags.Update(bt)
            
        End Select
        ' The reload re-reads every row from the repository, so the list, codeList and button
        ' states reflect the saved value. The selection is lost, which leaves Edit and the toggle
        ' disabled.
        LoadData()
        UpdateTitlesLookups(_lookup)
    End Sub

    
    ''' <summary>
    ''' Fills a TitleSingleLookup dialog in edit mode from the selected row's object and hands it
    ''' that object, the shared repo and codeList; it needs exactly one selected row. Each case
    ''' reloads and refreshes its own lookup type only when the dialog returns OK.
    ''' </summary>
    Sub OpenSelectedLookup()
        
        Using frm As New TitleSingleLookup
        
        Select Case _lookup
        Case CSA.Titles.Domain.LookupType.TitleBodies
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBodyType)
            ' Only the body-type case checks Active again before showing the dialog. When it is
            ' false the dialog never opens, its DialogResult stays None and nothing reloads.
            If bt.Active = True Then
                frm.DataUpdate = "Body"
                
                frm.txtName.Text = bt.Name
                frm.txtCode.Text = bt.Code
                frm.chkActive.Checked = bt.Active
                ' Body types also carry the VIN-check flag into the dialog.
                frm.chkVinCheck.Checked = bt.UseVINCheck
                
                frm.EditMode = True
                frm.Obj = bt
                frm.Repo = repo
                frm.Codes = codeList
                
                frm.ShowDialog()
            End If
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleBodies)
            End If
            
        Case CSA.Titles.Domain.LookupType.TitleBrands
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleBrand)
            frm.DataUpdate = "Brand"
            
            frm.txtName.Text = bt.Name
            frm.txtCode.Text = CStr(bt.Code)
            ' Brands are the only type that also fill the Alpha field.
            frm.txtAlpha.Text = bt.Alpha
            frm.chkActive.Checked = bt.Active
            
            frm.EditMode = True
            frm.Obj = bt
            frm.Repo = repo
            frm.Codes = codeList
            
            frm.ShowDialog()
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleBrands)
            End If
            
        Case CSA.Titles.Domain.LookupType.TitleColors
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleColor)
            frm.DataUpdate = "Color"
            
            frm.txtName.Text = bt.Name
            frm.txtCode.Text = bt.Code
            frm.chkActive.Checked = bt.Active
            
            frm.EditMode = True
            frm.Obj = bt
            frm.Repo = repo
            frm.Codes = codeList
            
            frm.ShowDialog()
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleColors)
            End If
            
        Case CSA.Titles.Domain.LookupType.TitleMakes
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleMake)
            frm.DataUpdate = "Make"
            
            frm.txtName.Text = bt.Name
            frm.txtCode.Text = bt.Code
            frm.chkActive.Checked = bt.Active
            
            frm.EditMode = True
            frm.Obj = bt
            frm.Repo = repo
            frm.Codes = codeList
            
            frm.ShowDialog()
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleMakes)
            End If
            
        Case CSA.Titles.Domain.LookupType.TitleModels
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleModel)
            frm.DataUpdate = "Model"
            
            frm.txtName.Text = bt.Name
            frm.txtCode.Text = bt.Code
            frm.chkActive.Checked = bt.Active
            
            frm.EditMode = True
            frm.Obj = bt
            frm.Repo = repo
            frm.Codes = codeList
            
            frm.ShowDialog()
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleModels)
            End If
            
        Case CSA.Titles.Domain.LookupType.TitleOdometerFlags
            Dim bt = CType(lvwLookups.SelectedItems(0).Tag, CSA.Titles.Domain.TitleOdometerFlag)
            frm.DataUpdate = "Odometer Flag"
            
            frm.txtName.Text = bt.Name
            frm.txtCode.Text = bt.Code
            frm.chkActive.Checked = bt.Active
            
            frm.EditMode = True
            frm.Obj = bt
            frm.Repo = repo
            frm.Codes = codeList
            
            frm.ShowDialog()
            
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadData()
                UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleOdometerFlags)
            End If
            
        End Select
        End Using
        
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column and toggles direction on repeated clicks; the list view's Tag
    ''' remembers the last sorted column index. For example, a first click on column 1 sorts
    ''' ascending and stores 1. A second click on column 1 finds the ascending comparer and switches
    ''' to descending, and a third click finds the descending comparer and goes back to ascending.
    ''' </summary>
    Private Sub lvwLookups_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvwLookups.ColumnClick
        Dim newSortOrder As Boolean = True
        ' Layout is suspended across the comparer swap and sort, then resumed at the end.
        lvwLookups.SuspendLayout()

        'If the sort column didn't change, then we toggle the order.
        If CInt(Val(lvwLookups.Tag)) = e.Column Then
            ' The sorter-type check means a repeat click flips only ascending to descending. From
            ' descending, newSortOrder stays True and the sort returns to ascending.
            If TypeOf lvwLookups.ListViewItemSorter Is CustomListViewItemComparer Then
                newSortOrder = False
            End If
        End If

        'Reset the column header indicators.
        For Each ch As ColumnHeader In lvwLookups.Columns
            ' Every header's image key is cleared, so only the sorted column shows the "up" or
            ' "down" image.
            ch.ImageKey = ""
        Next

        'Set a Comparer on the ListView.
        If newSortOrder = True Then
            'Sort ascending.
            lvwLookups.ListViewItemSorter = New CustomListViewItemComparer(e.Column)
            lvwLookups.Columns(e.Column).ImageKey = "up"
        Else
            'Sort descending.
            lvwLookups.ListViewItemSorter = New ListViewItemComparerDesc(e.Column)
            lvwLookups.Columns(e.Column).ImageKey = "down"
        End If

        ' Stored after the comparer is chosen, so the next click compares against this column.
        lvwLookups.Tag = e.Column
        lvwLookups.Sort()

        lvwLookups.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Double-click opens the editor only when the last single selection was active, the same rule
    ''' the Edit button follows.
    ''' </summary>
    Private Sub lvwLookups_DoubleClick(sender As Object, e As EventArgs) Handles lvwLookups.DoubleClick
        If bActive = True Then
            OpenSelectedLookup()
        End If
    End Sub

    ''' <summary>
    ''' Every selection change recomputes bActive and the button states.
    ''' </summary>
    Private Sub lvwLookups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwLookups.SelectedIndexChanged
        UpdateEnabledState()
    End Sub
End Class
End Namespace
