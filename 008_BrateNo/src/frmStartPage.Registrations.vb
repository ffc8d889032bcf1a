Imports BrateNo.Controls.GridSearchControls

Namespace BrateNo
    ''' <summary>
    ''' The start page's Business Registrations and Concealed Licenses pages: each search bar over the
    ''' grid of what it found. The bar's Generate Renewal Notices makes the notices of those found and
    ''' shows them in the main window.
    ''' </summary>
    Partial Public Class frmStartPage

        Friend ReadOnly BusinessRegistrationsPage As New TabPage With {.Name = "BusinessRegistrationsPage", .Text = "Business Registrations", .Tag = "businessregistrations"}
        Friend WithEvents BusinessRegistrationSearch As New BusinessRegistrationSearchControl With {.Dock = DockStyle.Top}
        Friend ReadOnly BusinessRegistrationsGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
        Friend ReadOnly ConcealedLicensesPage As New TabPage With {.Name = "ConcealedLicensesPage", .Text = "Concealed Licenses", .Tag = "concealedlicenses"}
        Friend WithEvents ConcealedLicenseSearch As New ConcealedLicenseSearchControl With {.Dock = DockStyle.Top}
        Friend ReadOnly ConcealedLicensesGrid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}

        Private Sub frmStartPage_AddRegistrations(sender As Object, e As EventArgs) Handles MyBase.Load
            _AddSearchPage(BusinessRegistrationsPage, BusinessRegistrationSearch, BusinessRegistrationsGrid,
                           {"DocumentNumber", "Document #"}, {"RecordDate", "Recorded"}, {"InstrumentName", "Instrument"}, {"BusinessName", "Business Name"},
                           {"FirstOwnerFullName", "Owner"}, {"ExpirationDate", "Expires"}, {"DissolutionDate", "Dissolved"})
            _AddSearchPage(ConcealedLicensesPage, ConcealedLicenseSearch, ConcealedLicensesGrid,
                           {"DocumentNumber", "Document #"}, {"RecordDateTime", "Recorded"}, {"InstrumentName", "Instrument"}, {"LastName", "Last Name"},
                           {"FirstName", "First Name"}, {"PermitNumber", "Permit #"}, {"StatusString", "Status"}, {"ExpirationDate", "Expires"})
            BusinessRegistrationSearch.ShowBar()
            ConcealedLicenseSearch.ShowBar()
        End Sub

        Private Sub _AddSearchPage(page As TabPage, searchBar As Control, grid As DevExpress.XtraGrid.GridControl, ParamArray columns As String()())
            Dim view As New DevExpress.XtraGrid.Views.Grid.GridView
            view.OptionsBehavior.Editable = False
            For Each column In columns
                view.Columns.AddVisible(column(0), column(1))
            Next
            grid.MainView = view
            page.Controls.Add(grid)
            page.Controls.Add(searchBar)
            NavigationTabs.TabPages.Add(page)
        End Sub

        Private Sub BusinessRegistrationSearch_FoundBusinessRegistrations(registrations As BusinessRegistrationBindings, newCriteria As Data.Criteria.BusinessRegistrationSearchCriteria) Handles BusinessRegistrationSearch.FoundBusinessRegistrations
            BusinessRegistrationsGrid.DataSource = registrations
        End Sub

        Private Sub ConcealedLicenseSearch_FoundConcealedLicenses(licenses As List(Of ConcealedPistolLicense), newCriteria As Data.Criteria.ConcealedLicenseSearchCriteria) Handles ConcealedLicenseSearch.FoundConcealedLicenses
            ConcealedLicensesGrid.DataSource = licenses
        End Sub

    End Class
End Namespace
