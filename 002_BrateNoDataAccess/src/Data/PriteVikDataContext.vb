' Exposes an Entity Framework database context over the PriteVik entity types. Either constructor
' opens the context from a connection string and raises the command timeout. When the model is
' first built, OnModelCreating registers the explicit mapping classes, and the DbSet properties
' below give callers querying and change tracking for each entity type. Entity Framework builds
' the model once per context type and caches it, so mapping changes take effect only after the
' application restarts.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data

    Public Class PriteVikDataContext
        Inherits Entity.DbContext

#Region "Constructors"
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New(connectionString As String)
            MyBase.New(connectionString)
            ' CommandTimeout is in seconds, so each command issued through this context may run
            ' for up to 150 seconds before it times out.
            Me.Database.CommandTimeout = 150

        End Sub



        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New(entityConnection As System.Data.Entity.Core.EntityClient.EntityConnection)
            ' Only the connection string is taken from the given EntityConnection, and the context
            ' builds its own connection from it. The passed object is therefore never opened, used
            ' or disposed by this context.
            MyBase.New(entityConnection.ConnectionString)
            ' This constructor does not chain to the other one, so the timeout is set again here;
            ' keep both values in step when changing either.
            Me.Database.CommandTimeout = 150
        End Sub
#End Region

#Region "Methods"
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Protected Overrides Sub OnModelCreating(modelBuilder As System.Data.Entity.DbModelBuilder)

            modelBuilder.Configurations.Add(New Mapping.PriteVik.ApexCustomerEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.ApexCustomerTypeEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.ApexProductEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.PriteVikOptionEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.CountyServerInfoEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.CountyWorkstationDetailEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.CustomerProductEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.CustomerUpdateLogEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.MelriBexExportNotificationEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.HistoricalIndexSyncHistoryEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.IDocProductUtilizationEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.IDocProductEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.IDocSyncHistoryEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.IDocSyncDocumentHistoryEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.IDocSyncImageHistoryEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.ProductVersionEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.DocumentAlertNotificationEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.BrateNoUserCredentialChangeLogEntityMap())
            modelBuilder.Configurations.Add(New Mapping.PriteVik.EVendorCredentialsChangeLogEntityMap())


        End Sub

#End Region
#Region "Properties"
        ''' <summary>
        ''' Entity Framework discovers these public DbSet properties and assigns them when the
        ''' context is constructed, so callers can query them without initializing them first.
        ''' </summary>
        Public Property ApexCustomerEntities As Entity.DbSet(Of ApexCustomerEntity)
        Public Property ApexCustomerTypeEntities As Entity.DbSet(Of ApexCustomerTypeEntity)
        Public Property ApexProductEntities As Entity.DbSet(Of ApexProductEntity)
        Public Property CountyServerInfoEntities As Entity.DbSet(Of CountyServerInfoEntity)
        Public Property CountyWorkstationDetailEntities As Entity.DbSet(Of CountyWorkstationDetailEntity)
        Public Property CustomerProductEntities As Entity.DbSet(Of CustomerProductEntity)
        Public Property CustomerUpdateLogEntities As Entity.DbSet(Of CustomerUpdateLogEntity)
        Public Property MelriBexExportNotificationEntities As Entity.DbSet(Of MelriBexExportNotificationEntity)
        Public Property BrateNoUserCredentialChangeLogEntities As Entity.DbSet(Of BrateNoUserCredentialChangeLogEntity)
        Public Property EVendorCredentialsChangeLogEntities As Entity.DbSet(Of EVendorCredentialsChangeLogEntity)
        Public Property DocumentAlertNotificationEntities As Entity.DbSet(Of DocumentAlertNotificationEntity)
        Public Property HistoricalIndexSyncHistoryEntities As Entity.DbSet(Of HistoricalIndexSyncHistoryEntity)
        Public Property IDocProductUtilizationEntities As Entity.DbSet(Of IDocProductUtilizationEntity)
        Public Property IDocProductEntities As Entity.DbSet(Of IDocProductEntity)
        Public Property IDocSyncNotificationEntities As Entity.DbSet(Of IDocSyncNotificationEntity)
        ''' <summary>
        ''' Visual Basic names are case-insensitive, so this type name resolves to the same type
        ''' whatever its casing.
        ''' </summary>
        Public Property IDocSyncHistoryEntities As Entity.DbSet(Of iDocSyncHistoryEntity)
        Public Property IDocSyncDocumentHistoryEntities As Entity.DbSet(Of IDocSyncDocumentHistoryEntity)
        Public Property IDocSyncImageHistoryEntities As Entity.DbSet(Of IDocSyncImageHistoryEntity)
        Public Property OptionEntities As Entity.DbSet(Of PriteVikOptionEntity)
        Public Property ProductVersionEntities As Entity.DbSet(Of ProductVersionEntity)
#End Region
    End Class

End Namespace
