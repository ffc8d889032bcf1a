Imports System.Configuration
Imports System.Data.SqlClient

Namespace BrateNo.CommonModule
    ''' <summary>
    ''' The databases the login offers, named by their database: the one
    ''' My.Settings.PrimaryConnectionString names (the default), then every other SQL Server
    ''' connection string in the program's configuration.
    ''' </summary>
    Public Class DatabaseConnections
        Public ReadOnly Property Connections As New List(Of DatabaseConnectionInfo)

        Public Sub New()
            _Add(My.Settings.PrimaryConnectionString, True)
            For Each setting As ConnectionStringSettings In ConfigurationManager.ConnectionStrings
                If setting.ProviderName = "System.Data.SqlClient" Then _Add(setting.ConnectionString, False)
            Next
        End Sub

        Private Sub _Add(ByVal connectionString As String, ByVal isDefault As Boolean)
            Dim csb As New SqlConnectionStringBuilder(connectionString)
            If csb.InitialCatalog = "" Then Return
            If Connections.Any(Function(c) c.Server = csb.DataSource AndAlso c.Database = csb.InitialCatalog) Then Return
            Connections.Add(New DatabaseConnectionInfo With {
                .Name = csb.InitialCatalog,
                .Server = csb.DataSource,
                .Database = csb.InitialCatalog,
                .IsDefault = isDefault})
        End Sub
    End Class
End Namespace
