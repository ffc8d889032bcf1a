Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        ''' <summary>
        ''' Filled and placed on the main menu when the window loads. The items that carry a Tag
        ''' hold the MenuItems value that TitlesMenuItem_Click switches on.
        ''' </summary>
        Friend WithEvents TitlesMenu As New ToolStripMenuItem With {.Name = "TitlesMenu", .Text = "&Titles"}
        Friend WithEvents AddRegularTitleMenuItem As New ToolStripMenuItem With {.Name = "AddRegularTitleMenuItem", .Text = "Add Regular Title", .Tag = MenuItems.AddRegularTitle}
        Friend WithEvents AddWatercraftTitleMenuItem As New ToolStripMenuItem With {.Name = "AddWatercraftTitleMenuItem", .Text = "Add Watercraft Title", .Tag = MenuItems.AddWatercraftTitle}
        ''' <summary>
        ''' This item, Find Title and the dealer's report have no Tag. Their handlers tell them
        ''' apart by reference instead.
        ''' </summary>
        Friend WithEvents AddOlderTitleMenuItem As New ToolStripMenuItem With {.Name = "AddOlderTitleMenuItem", .Text = "Add an Older Title..."}
        Friend WithEvents FindTitleMenuItem As New ToolStripMenuItem With {.Name = "FindTitleMenuItem", .Text = "Find Title..."}
        Friend WithEvents ManageTitlesBodyTypesMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesBodyTypesMenuItem", .Text = "Body Types", .Tag = MenuItems.ManageTitlesBodyTypes}
        Friend WithEvents ManageTitlesBrandsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesBrandsMenuItem", .Text = "Brands", .Tag = MenuItems.ManageTitlesBrands}
        Friend WithEvents ManageTitlesColorsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesColorsMenuItem", .Text = "Colors", .Tag = MenuItems.ManageTitlesColors}
        Friend WithEvents ManageTitlesMakesMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesMakesMenuItem", .Text = "Makes", .Tag = MenuItems.ManageTitlesMakes}
        Friend WithEvents ManageTitlesModelsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesModelsMenuItem", .Text = "Models", .Tag = MenuItems.ManageTitlesModels}
        Friend WithEvents ManageTitlesOdometerFlagsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesOdometerFlagsMenuItem", .Text = "Odometer Flags", .Tag = MenuItems.ManageTitlesOdometerFlags}
        Friend WithEvents ManageTitlesProtectedVINsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesProtectedVINsMenuItem", .Text = "Protected VINs", .Tag = MenuItems.ManageTitlesProtectedVINs}
        Friend WithEvents CancelledTitlesReportMenuItem As New ToolStripMenuItem With {.Name = "CancelledTitlesReportMenuItem", .Text = "Cancelled Titles Report", .Tag = MenuItems.CancelledTitlesReport}
        Friend WithEvents DealersTitleReportMenuItem As New ToolStripMenuItem With {.Name = "DealersTitleReportMenuItem", .Text = "Dealer's Title Report"}

        ''' <summary>
        ''' Runs on the same Load event as frmMain_Load. The menu is built here rather than in the
        ''' designer, and inserted at WindowMenu's current place so that Titles sits just before
        ''' Window. If WindowMenu were not among MainMenu.Items, IndexOf would give -1 and Insert
        ''' would throw.
        ''' </summary>
        Private Sub frmMain_AddTitlesMenu(sender As Object, e As EventArgs) Handles MyBase.Load
            ' The separators split the menu into groups: adding and finding, the lookup lists, the
            ' protected VINs, and the reports.
            TitlesMenu.DropDownItems.AddRange(New ToolStripItem() {AddRegularTitleMenuItem, AddWatercraftTitleMenuItem, AddOlderTitleMenuItem, FindTitleMenuItem, New ToolStripSeparator, ManageTitlesBodyTypesMenuItem, ManageTitlesBrandsMenuItem, ManageTitlesColorsMenuItem, ManageTitlesMakesMenuItem,
                ManageTitlesModelsMenuItem, ManageTitlesOdometerFlagsMenuItem, New ToolStripSeparator, ManageTitlesProtectedVINsMenuItem, New ToolStripSeparator, CancelledTitlesReportMenuItem, DealersTitleReportMenuItem})
            MainMenu.Items.Insert(MainMenu.Items.IndexOf(WindowMenu), TitlesMenu)
        End Sub

        ''' <summary>
        ''' A new title of the kind in the title window, for users who may add titles; an older title
        ''' keeps the kind and number asked for (its number stays editable).
        ''' </summary>
        Private Sub AddTitleMenuItem_Click(sender As Object, e As EventArgs) Handles AddRegularTitleMenuItem.Click, AddWatercraftTitleMenuItem.Click, AddOlderTitleMenuItem.Click
            ' One right, "tl_add", covers all three add items. Without it, no form is created.
            If Not CurrentUser.HasRights("tl_add") Then
                InsRightsMessage()
                Return
            End If
            ' The form is created before the branch, so the cancel path below must dispose it
            ' itself, because it is never shown.
            Dim form As New Global.BrateNo.Forms.Titles.TitleForm
            If sender Is AddOlderTitleMenuItem Then
                Using dialog As New Global.BrateNo.SelectTitleOptionsForm
                    If dialog.ShowDialog(Me) <> DialogResult.OK Then
                        form.Dispose()
                        Return
                    End If
                    ' The dialog's type and number are read inside the Using, before the dialog is
                    ' disposed.
                    form.NewTitle(dialog.TitleType, dialog.TitleNumber, CSA.Titles.Domain.DomainObjectStates.Detached)
                End Using
            Else
                ' Any sender other than the watercraft item, which here can only be the regular
                ' item, gives a Regular title.
                form.NewTitle(If(sender Is AddWatercraftTitleMenuItem, CSA.Titles.Domain.TitleTypes.Watercraft, CSA.Titles.Domain.TitleTypes.Regular))
            End If
            ' MdiParent is set before Show so that the form opens inside the main window.
            form.MdiParent = Me
            form.Show()
        End Sub

        ''' <summary>
        ''' The titles windows: the lookup editor of the list the item names, the protected VINs, and
        ''' the dealer's title report dialog (owned by the main window).
        ''' </summary>
        Private Sub TitlesMenuItem_Click(sender As Object, e As EventArgs) Handles ManageTitlesBodyTypesMenuItem.Click, ManageTitlesBrandsMenuItem.Click, ManageTitlesColorsMenuItem.Click,
                ManageTitlesMakesMenuItem.Click, ManageTitlesModelsMenuItem.Click, ManageTitlesOdometerFlagsMenuItem.Click, ManageTitlesProtectedVINsMenuItem.Click, DealersTitleReportMenuItem.Click
            ' The dealer's report item has no Tag, so it is handled before the Select reads one.
            ' It opens as an owned window, not as an MDI child, and no right is checked for it.
            If sender Is DealersTitleReportMenuItem Then
                Dim dialog As New Global.BrateNo.DealersTitleReportForm
                dialog.Show(Me)
                Return
            End If
            Dim form As Form
            ' The six lookup items each open TitleEditLookup set to their list. The dealer's item
            ' has already returned, so Case Else is reached only by the protected VINs item.
            Select Case CType(CType(sender, ToolStripMenuItem).Tag, MenuItems)
                Case MenuItems.ManageTitlesBodyTypes : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleBodies}
                Case MenuItems.ManageTitlesBrands : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleBrands}
                Case MenuItems.ManageTitlesColors : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleColors}
                Case MenuItems.ManageTitlesMakes : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleMakes}
                Case MenuItems.ManageTitlesModels : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleModels}
                Case MenuItems.ManageTitlesOdometerFlags : form = New Global.BrateNo.TitleEditLookup With {.Lookup = CSA.Titles.Domain.LookupType.TitleOdometerFlags}
                Case Else : form = New Global.BrateNo.MangeProtectedVinsForm
            End Select
            form.MdiParent = Me
            form.Show()
        End Sub

        ''' <summary>Every cancelled title in the cancelled titles report, in the preview, for users who may run it.</summary>
        Private Sub CancelledTitlesReportMenuItem_Click(sender As Object, e As EventArgs) Handles CancelledTitlesReportMenuItem.Click
            ' This report has its own right, separate from the one for adding titles.
            If Not CurrentUser.HasRights("tl_cancel_report") Then
                InsRightsMessage()
                Return
            End If
            Dim report As New Global.BrateNo.CancelledTitlesReport With {.CriteriaString = "All cancelled titles"}
            ' Run builds the report from the rows set as DataSource. It must finish before
            ' report.Document is handed to the preview.
            report.DataSource = New CSA.Titles.Data.Repository().TitlesReports.GetCancelledTitles()
            report.Run()
            Dim preview As New Global.BrateNo.frmPreview With {.Text = "Cancelled Titles Report", .MdiParent = Me}
            preview.arView.Document = report.Document
            preview.Show()
        End Sub
        ''' <summary>Opens the stored title of the number or VIN asked for (the newest when several hold the VIN).</summary>
        Private Sub FindTitleMenuItem_Click(sender As Object, e As EventArgs) Handles FindTitleMenuItem.Click
            ' InputBox gives "" when the user cancels, so cancelling and a blank entry both stop
            ' at the next line.
            Dim wanted As String = InputBox("Title number or VIN:", "Find Title").Trim()
            If wanted = "" Then Return
            Dim titleId As Object
            ' OleDb parameters are matched by position, not by name, so the same text fills both
            ' placeholders in order. ExecuteScalar returns the first column of the first row. With
            ' ORDER BY ID DESC, a VIN held by titles 12 and 40 gives 40.
            Using cmd As New System.Data.OleDb.OleDbCommand("SELECT ID FROM Titles WHERE Number = ? OR VIN = ? ORDER BY ID DESC", SharedConnection)
                cmd.Parameters.AddWithValue("@Number", wanted)
                cmd.Parameters.AddWithValue("@VIN", wanted)
                titleId = cmd.ExecuteScalar()
            End Using
            ' ExecuteScalar returns Nothing when no row matches either the number or the VIN.
            If titleId Is Nothing Then
                MessageBox.Show("No title has the number or VIN " & wanted & ".", "Find Title", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' The ID comes back as an Object and is converted with CInt before the title is
            ' opened.
            FormOpenAndClose.OpenTitle(CInt(titleId))
        End Sub
    End Class
End Namespace
