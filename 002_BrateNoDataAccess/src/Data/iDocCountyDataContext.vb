' Entity Framework context for the county document database, exposing sets for documents,
' instruments, parties, images, users and related records. A shared constructor disables database
' initialization for the type. The constructors accept a configured setting, a connection string,
' an entity connection or an open SqlConnection. Every constructor except the parameterless one
' sets a 150-second command timeout. OnModelCreating runs the base model setup and then adds one
' mapping class per set. IsSqlParameterNull is a helper for checking whether a SQL parameter
' carries a database null.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities.iDocCounty
Imports BrateNo.DataAccess.Data.Mapping.iDocCounty
Imports System.Data.Common

Namespace Data

    Public Class iDocCountyDataContext
        Inherits DbContext

        <ExcludeFromCodeCoverage>
        Sub New()
            ' Reads the connection from the PrimaryConnectionString application setting. No
            ' CommandTimeout is set here, so the provider default applies.
            MyBase.New(My.Settings.PrimaryConnectionString)
        End Sub

#Region "Dbsets"
        Public Property ActivityEntities() As DbSet(Of ActivityEntity)

        Public Property ActivityDetailEntities() As DbSet(Of ActivityDetailEntity)

        Public Property AssessorNumberEntities() As DbSet(Of AssessorNumberEntity)

        Public Property CollateralEntities() As DbSet(Of CollateralEntity)

        Public Property CustomFieldEntities() As DbSet(Of CustomFieldEntity)

        Public Property DocumentClassEntities() As DbSet(Of DocumentClassEntity)

        Public Property DocumentEntities() As DbSet(Of DocumentEntity)

        Public Property EventLogEntities() As DbSet(Of EventLogEntity)

        Public Property GovernmentLotEntities() As DbSet(Of GovernmentLotEntity)

        Public Property HistoricalIndexEntities() As DbSet(Of HistoricalIndexEntity)

        Public Property HistoricalIndexImageEntities() As DbSet(Of HistoricalIndexImageEntity)

        Public Property ImageEntities() As DbSet(Of ImageEntity)

        Public Property InstrumentEntities() As DbSet(Of InstrumentEntity)

        Public Property KeyEntities() As DbSet(Of KeyEntity)

        Public Property LegalEntities() As DbSet(Of LegalEntity)

        Public Property OptionEntities() As DbSet(Of OptionEntity)

        Public Property PartyEntities() As DbSet(Of PartyEntity)

        Public Property RelatedDocumentEntities() As DbSet(Of RelatedDocumentEntity)

        Public Property RoleEntities() As DbSet(Of RoleEntity)

        Public Property RoleKeyEntities() As DbSet(Of RoleKeyEntity)

        Public Property UserEntities() As DbSet(Of UserEntity)

        Public Property UserSessionEntities() As DbSet(Of UserSessionEntity)

#End Region


        <ExcludeFromCodeCoverage>
        Shared Sub New()
            ' With Nothing as the initializer, EF neither creates nor validates the schema on
            ' first use.
            Database.SetInitializer(Of iDocCountyDataContext)(Nothing)
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
            Me.Database.CommandTimeout = 150
        End Sub


        <ExcludeFromCodeCoverage>
        Sub New(ByVal entityConnection As System.Data.Entity.Core.EntityClient.EntityConnection)
            MyBase.New(entityConnection.ConnectionString)
            Me.Database.CommandTimeout = 150
        End Sub

        <ExcludeFromCodeCoverage>
        Sub New(ByVal sqlConnection As System.Data.SqlClient.SqlConnection, ByVal contextOwnsConnection As Boolean)
            ' When contextOwnsConnection is True, disposing the context also disposes the
            ' SqlConnection. When it is False, the caller keeps ownership and must close it.
            MyBase.New(sqlConnection, contextOwnsConnection)
            Me.Database.CommandTimeout = 150
        End Sub

        ''' <summary>
        ''' Only forwards to the base Dispose, so the disposal behavior is that of DbContext.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Checks SqlValue rather than Value, so SqlTypes values are tested through INullable. For
        ''' example, SqlInt32.Null gives True, and a SqlString holding text gives False. A value
        ''' that does not implement INullable counts as null only when it is Nothing or
        ''' DBNull.Value.
        ''' </summary>
        Function IsSqlParameterNull(param As SqlParameter) As Boolean
            Dim sqlValue As Object = param.SqlValue
            Dim nullableValue As INullable = TryCast(sqlValue, INullable)
            If nullableValue IsNot Nothing Then
                Return nullableValue.IsNull
            Else
                Return (sqlValue Is Nothing OrElse sqlValue = DBNull.Value)
            End If
        End Function

        Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
            ' The base model setup runs first, so the mapping classes added below are applied
            ' after it.
            MyBase.OnModelCreating(modelBuilder)

            modelBuilder.Configurations.Add(New ActivityEntityMap)
            modelBuilder.Configurations.Add(New ActivityDetailEntityMap)
            modelBuilder.Configurations.Add(New AssessorNumberEntityMap)
            modelBuilder.Configurations.Add(New CollateralEntityMap)
            modelBuilder.Configurations.Add(New CustomFieldEntityMap)
            ' DocClasseEntityMap is the mapping added for the DocumentClassEntities set.
            modelBuilder.Configurations.Add(New DocClasseEntityMap)
            modelBuilder.Configurations.Add(New DocumentEntityMap)
            modelBuilder.Configurations.Add(New EventLogEntityMap)
            modelBuilder.Configurations.Add(New GovernmentLotEntityMap)
            modelBuilder.Configurations.Add(New HistoricalIndexEntityMap)
            modelBuilder.Configurations.Add(New HistoricalIndexImageEntityMap)
            modelBuilder.Configurations.Add(New ImageEntityMap)
            modelBuilder.Configurations.Add(New InstrumentEntityMap)
            modelBuilder.Configurations.Add(New KeyEntityMap)
            modelBuilder.Configurations.Add(New LegalEntityMap)
            modelBuilder.Configurations.Add(New OptionEntityMap)
            modelBuilder.Configurations.Add(New PartyEntityMap)
            ' RelatedDocEntityMap is the mapping added for the RelatedDocumentEntities set.
            modelBuilder.Configurations.Add(New RelatedDocEntityMap)
            modelBuilder.Configurations.Add(New RoleEntityMap)
            modelBuilder.Configurations.Add(New RoleKeyEntityMap)
            modelBuilder.Configurations.Add(New UserEntityMap)
            modelBuilder.Configurations.Add(New UserSessionEntityMap)

        End Sub

    End Class

End Namespace
