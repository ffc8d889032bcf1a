Imports BrateNo.Controls.GridSearchControls

Namespace BrateNo
    ''' <summary>
    ''' The start page's Business Registrations, Concealed Licenses and Birth & Death Records pages:
    ''' each search bar over the grid of what it found. The bar's Generate Renewal Notices makes the
    ''' notices of those found and shows them in the main window; a birth or death record found opens
    ''' its document.
    ''' </summary>
    Partial Public Class frmStartPage

        ''' <summary>
        ''' Each page is built from three parts: the tab, a search bar docked at the top, and a grid
        ''' that fills the rest.
        ''' </summary>
        Friend ReadOnly BusinessRegistrationsPage As New TabPage With {.Name = "BusinessRegistrationsPage", .Text = "Business Registrations", .Tag = "businessregistrations"}
        Friend WithEvents BusinessRegistrationSearch As New BusinessRegistrationSearchControl With {.Dock = DockStyle.Top}
        Friend ReadOnly BusinessRegistrationsGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
        Friend ReadOnly ConcealedLicensesPage As New TabPage With {.Name = "ConcealedLicensesPage", .Text = "Concealed Licenses", .Tag = "concealedlicenses"}
        Friend WithEvents ConcealedLicenseSearch As New ConcealedLicenseSearchControl With {.Dock = DockStyle.Top}
        Friend ReadOnly ConcealedLicensesGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
        Friend ReadOnly BirthDeathPage As New TabPage With {.Name = "BirthDeathPage", .Text = "Birth & Death Records", .Tag = "birthdeath"}
        Friend WithEvents BirthDeathSearch As New BirthDeathSearchControl With {.Dock = DockStyle.Top}
        Friend ReadOnly BirthDeathGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}

        Private Sub frmStartPage_AddRegistrations(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Each pair after the grid is {field name, caption}, in the column order the grid
            ' shows.
            _AddSearchPage(BusinessRegistrationsPage, BusinessRegistrationSearch, BusinessRegistrationsGrid,
                           {"DocumentNumber", "Document #"}, {"RecordDate", "Recorded"}, {"InstrumentName", "Instrument"}, {"BusinessName", "Business Name"},
                           {"FirstOwnerFullName", "Owner"}, {"ExpirationDate", "Expires"}, {"DissolutionDate", "Dissolved"})
            _AddSearchPage(ConcealedLicensesPage, ConcealedLicenseSearch, ConcealedLicensesGrid,
                           {"DocumentNumber", "Document #"}, {"RecordDateTime", "Recorded"}, {"InstrumentName", "Instrument"}, {"LastName", "Last Name"},
                           {"FirstName", "First Name"}, {"PermitNumber", "Permit #"}, {"StatusString", "Status"}, {"ExpirationDate", "Expires"})
            _AddSearchPage(BirthDeathPage, BirthDeathSearch, BirthDeathGrid,
                           {"DocNumber", "Document #"}, {"RecordDateTime", "Recorded"}, {"Type", "Type"}, {"LastName", "Last Name"}, {"FirstName", "First Name"},
                           {"BirthDate", "Birth Date"}, {"DeathDate", "Death Date"}, {"Mother", "Mother"}, {"Father", "Father"})
            ' The view is created at run time rather than held in a WithEvents field, so its
            ' DoubleClick is wired with AddHandler. Only the birth and death grid opens anything.
            AddHandler CType(BirthDeathGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).DoubleClick, AddressOf BirthDeathGrid_DoubleClick
            ' The bars are shown only after all three pages have been added to NavigationTabs.
            BusinessRegistrationSearch.ShowBar()
            ConcealedLicenseSearch.ShowBar()
            BirthDeathSearch.ShowBar()
        End Sub

        ''' <summary>
        ''' Each column array must hold at least two strings: item 0 is the bound field and item 1
        ''' is the caption.
        ''' </summary>
        Private Sub _AddSearchPage(page As TabPage, searchBar As Control, grid As DevExpress.XtraGrid.GridControl, ParamArray columns As String()())
            Dim view As New DevExpress.XtraGrid.Views.Grid.GridView
            ' A read-only view keeps a double-click from starting a cell edit.
            view.OptionsBehavior.Editable = False
            For Each column In columns
                view.Columns.AddVisible(column(0), column(1))
            Next
            grid.MainView = view
            ' The grid is added before its fill-docked bar's top-docked search bar for the same
            ' docking reason as on the Dashboards page.
            page.Controls.Add(grid)
            page.Controls.Add(searchBar)
            ' Pages are appended after the existing tabs, in the order the calls are made.
            NavigationTabs.TabPages.Add(page)
        End Sub

        Private Sub BusinessRegistrationSearch_FoundBusinessRegistrations(registrations As BusinessRegistrationBindings, newCriteria As Data.Criteria.BusinessRegistrationSearchCriteria) Handles BusinessRegistrationSearch.FoundBusinessRegistrations
            ' Each search replaces the grid's data source outright; the criteria passed along are
            ' not used here.
            BusinessRegistrationsGrid.DataSource = registrations
        End Sub

        Private Sub ConcealedLicenseSearch_FoundConcealedLicenses(licenses As List(Of ConcealedPistolLicense), newCriteria As Data.Criteria.ConcealedLicenseSearchCriteria) Handles ConcealedLicenseSearch.FoundConcealedLicenses
            ConcealedLicensesGrid.DataSource = licenses
        End Sub

        Private Sub BirthDeathSearch_FoundBirthDeath(records As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath), newCriteria As Tyler.BirthAndDeath.SearchCriteria) Handles BirthDeathSearch.FoundBirthDeath
            BirthDeathGrid.DataSource = records
        End Sub

        Private Sub BirthDeathGrid_DoubleClick(sender As Object, e As EventArgs)
            ' TryCast yields Nothing when no row is focused or the focused row is not a birth or
            ' death record, and then no document is opened.
            Dim record = TryCast(CType(BirthDeathGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).GetFocusedRow(), Tyler.BirthAndDeath.Domain.BirthAndDeath)
            If record IsNot Nothing Then Classes.DocumentsHelper.OpenDocument(record.DocID, Nothing)
        End Sub

    End Class
End Namespace
