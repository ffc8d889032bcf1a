' Describes a named SQL Server database and builds its connection string on demand.
Imports System.Data.SqlClient

Namespace BrateNo.Common.Core
Public Class DatabaseConnectionInfo
    Public Sub New()

    End Sub

    <Core.Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Property Name As String

    <Core.Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Property Server As String

    <Core.Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Property Database As String

    <Core.Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Property IsDefault As Boolean

    <Core.Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public ReadOnly Property ConnectionString As String
        Get
            ' The string is rebuilt on every read from the current Server and Database, using
            ' integrated Windows authentication with no user or password. Name and IsDefault do
            ' not affect it. For example, Server "S1" and Database "D1" give "Data
            ' Source=S1;Initial Catalog=D1;Integrated Security=True".
            Dim csb As New System.Data.SqlClient.SqlConnectionStringBuilder() With {.DataSource = Server, .IntegratedSecurity = True, .InitialCatalog = Database}
            Return csb.ConnectionString
        End Get
    End Property

End Class
End Namespace
