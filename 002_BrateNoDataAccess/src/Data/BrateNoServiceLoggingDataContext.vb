' Entity Framework context for the service logging database, exposing event levels and event log
' records. The shared constructor turns off database initialization once for the type. The
' instance constructors choose the connection and raise the command timeout. OnModelCreating
' registers the mapping classes that shape both sets.
Imports System.Data.Entity
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities.BrateNoServiceLogging
Imports BrateNo.DataAccess.Data.Mapping.BrateNoServiceLogging

Namespace Data

    Public Class BrateNoServiceLoggingDataContext
        Inherits DbContext

#Region "Dbsets"
        Public Property EventLevelEntities() As DbSet(Of EventLevelEntity)

        Public Property EventLogEntities() As DbSet(Of EventLogEntity)

#End Region

        <ExcludeFromCodeCoverage>
        Shared Sub New()
            ' Passing Nothing stops EF from creating, migrating or checking the schema, so the
            ' database must already exist.
            Database.SetInitializer(Of BrateNoServiceLoggingDataContext)(Nothing)
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New()
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
            ' CommandTimeout is in seconds, so each command may run for up to 150 seconds.
            Me.Database.CommandTimeout = 150
        End Sub


        <ExcludeFromCodeCoverage>
        Sub New(ByVal entityConnection As System.Data.Entity.Core.EntityClient.EntityConnection)
            ' Only the connection string is taken from the entity connection; the connection
            ' object itself is not handed to the context.
            MyBase.New(entityConnection.ConnectionString)
            Me.Database.CommandTimeout = 150
        End Sub

        <ExcludeFromCodeCoverage>
        Protected Overrides Sub OnModelCreating(ByVal modelBuilder As DbModelBuilder)
            modelBuilder.Configurations.Add(New EventLevelEntityMap)
            modelBuilder.Configurations.Add(New EventLogEntityMap)
        End Sub

    End Class

End Namespace
