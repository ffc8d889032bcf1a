Imports System.Configuration
Imports System.Data.SqlClient

Namespace BrateNo.CommonModule
    ''' <summary>
    ''' The databases the login offers: each SQL Server connection string in the program's
    ''' configuration, named by its database; the one My.Settings.PrimaryConnectionString names is
    ''' the default.
    ''' </summary>
    Public Class DatabaseConnections
        Public ReadOnly Property Connections As New List(Of DatabaseConnectionInfo)

        Public Sub New()
            Dim primary As New SqlConnectionStringBuilder(My.Settings.PrimaryConnectionString)
            For Each setting As ConnectionStringSettings In ConfigurationManager.ConnectionStrings
                If setting.ProviderName <> "System.Data.SqlClient" Then Continue For
                Dim csb As New SqlConnectionStringBuilder(setting.ConnectionString)
                If Connections.Any(Function(c) c.Server = csb.DataSource AndAlso c.Database = csb.InitialCatalog) Then Continue For
                Connections.Add(New DatabaseConnectionInfo With {
                    .Name = csb.InitialCatalog,
                    .Server = csb.DataSource,
                    .Database = csb.InitialCatalog,
                    .IsDefault = csb.DataSource = primary.DataSource AndAlso csb.InitialCatalog = primary.InitialCatalog})
            Next
        End Sub
    End Class
End Namespace
