' Configures Entity Framework migrations for BrateNoDataContext so that schema changes come only
' from explicitly written migration classes.
Imports System.Data.Entity.Migrations
Imports BrateNo.DataAccess.Data

Namespace Migrations
    Partial Public NotInheritable Class Configuration
        Inherits DbMigrationsConfiguration(Of BrateNoDataContext)

        Public Sub New()
            ' With this off, a database update fails when the model has changes not covered by a
            ' code migration.
            AutomaticMigrationsEnabled = False
            AutomaticMigrationDataLossAllowed = False
        End Sub
    End Class
End Namespace
