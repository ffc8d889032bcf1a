' Entity Framework context over the auditing database, exposing only audit records. Initialization
' is disabled once by the shared constructor, so the schema is used as it already exists. The
' string and entity-connection constructors both set a 150-second command timeout.
' AuditRecordEntityMap, added while the model is built, decides how records map to tables.
Imports System.Data.Entity
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities.BratenoAuditing
Imports BrateNo.DataAccess.Data.Mapping.BratenoAuditing

Namespace Data

    Public Class BratenoAuditingDataContext
        Inherits DbContext

#Region "Dbsets"
        Public Property AuditRecordEntities() As DbSet(Of AuditRecordEntity)

#End Region

        <ExcludeFromCodeCoverage>
        Shared Sub New()
            Database.SetInitializer(Of BratenoAuditingDataContext)(Nothing)
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New()
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
            ' The timeout is in seconds; the parameterless constructor leaves the provider
            ' default.
            Me.Database.CommandTimeout = 150
        End Sub


        <ExcludeFromCodeCoverage>
        Sub New(ByVal entityConnection As System.Data.Entity.Core.EntityClient.EntityConnection)
            MyBase.New(entityConnection.ConnectionString)
            Me.Database.CommandTimeout = 150
        End Sub

        <ExcludeFromCodeCoverage>
        Protected Overrides Sub OnModelCreating(ByVal modelBuilder As DbModelBuilder)
            modelBuilder.Configurations.Add(New AuditRecordEntityMap)
        End Sub

    End Class

End Namespace
