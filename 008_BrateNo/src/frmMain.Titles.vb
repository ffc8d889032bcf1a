Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        Friend WithEvents TitlesMenu As New ToolStripMenuItem With {.Name = "TitlesMenu", .Text = "&Titles"}
        Friend WithEvents ManageTitlesBodyTypesMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesBodyTypesMenuItem", .Text = "Body Types", .Tag = MenuItems.ManageTitlesBodyTypes}
        Friend WithEvents ManageTitlesBrandsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesBrandsMenuItem", .Text = "Brands", .Tag = MenuItems.ManageTitlesBrands}
        Friend WithEvents ManageTitlesColorsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesColorsMenuItem", .Text = "Colors", .Tag = MenuItems.ManageTitlesColors}
        Friend WithEvents ManageTitlesMakesMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesMakesMenuItem", .Text = "Makes", .Tag = MenuItems.ManageTitlesMakes}
        Friend WithEvents ManageTitlesModelsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesModelsMenuItem", .Text = "Models", .Tag = MenuItems.ManageTitlesModels}
        Friend WithEvents ManageTitlesOdometerFlagsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesOdometerFlagsMenuItem", .Text = "Odometer Flags", .Tag = MenuItems.ManageTitlesOdometerFlags}
        Friend WithEvents ManageTitlesProtectedVINsMenuItem As New ToolStripMenuItem With {.Name = "ManageTitlesProtectedVINsMenuItem", .Text = "Protected VINs", .Tag = MenuItems.ManageTitlesProtectedVINs}
        Friend WithEvents DealersTitleReportMenuItem As New ToolStripMenuItem With {.Name = "DealersTitleReportMenuItem", .Text = "Dealer's Title Report"}

        Private Sub frmMain_AddTitlesMenu(sender As Object, e As EventArgs) Handles MyBase.Load
            TitlesMenu.DropDownItems.AddRange(New ToolStripItem() {ManageTitlesBodyTypesMenuItem, ManageTitlesBrandsMenuItem, ManageTitlesColorsMenuItem, ManageTitlesMakesMenuItem,
                ManageTitlesModelsMenuItem, ManageTitlesOdometerFlagsMenuItem, New ToolStripSeparator, ManageTitlesProtectedVINsMenuItem, New ToolStripSeparator, DealersTitleReportMenuItem})
            MainMenu.Items.Insert(MainMenu.Items.IndexOf(WindowMenu), TitlesMenu)
        End Sub

        ''' <summary>
        ''' The titles windows: the lookup editor of the list the item names, the protected VINs, and
        ''' the dealer's title report dialog (owned by the main window).
        ''' </summary>
        Private Sub TitlesMenuItem_Click(sender As Object, e As EventArgs) Handles ManageTitlesBodyTypesMenuItem.Click, ManageTitlesBrandsMenuItem.Click, ManageTitlesColorsMenuItem.Click,
                ManageTitlesMakesMenuItem.Click, ManageTitlesModelsMenuItem.Click, ManageTitlesOdometerFlagsMenuItem.Click, ManageTitlesProtectedVINsMenuItem.Click, DealersTitleReportMenuItem.Click
            If sender Is DealersTitleReportMenuItem Then
                Dim dialog As New Global.BrateNo.DealersTitleReportForm
                dialog.Show(Me)
                Return
            End If
            Dim form As Form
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

    End Class
End Namespace
