' Exposes the iDocMaster database to Entity Framework 6 as a DbContext, with one DbSet property
' per entity table and a model built from explicit mapping configuration classes. Callers create
' an instance with either the configured "Master" connection or an explicit connection string,
' then query and save through the DbSet properties. Database initialization is switched off for
' the whole type, so the schema must already exist; this context never creates or migrates it.
Imports BrateNo.DataAccess.Data.Mapping.iDocMaster
Imports BrateNo.Common.Entities.iDocMaster
Imports System.Configuration
Imports System.Data.Entity
Imports System.Diagnostics.CodeAnalysis


Namespace Data
	Public Class IDocMasterDBContext
		Inherits DbContext

		<ExcludeFromCodeCoverage>
		Shared Sub New()

			' Passing Nothing disables EF's initializer for every instance of this type, so
			' opening a context never creates, seeds or checks the schema against the model. The
			' shared constructor runs once, before the first instance is built.
			Database.SetInitializer(Of IDocMasterDBContext)(Nothing)
		End Sub

		<ExcludeFromCodeCoverage>
		Public Sub New()
			' Reads the "Master" entry from the application config. If that entry is absent, the
			' lookup returns Nothing and reading ConnectionString throws a NullReferenceException.
			' This path keeps EF's default command timeout.
			MyBase.New(ConfigurationManager.ConnectionStrings("Master").ConnectionString)

		End Sub

		<ExcludeFromCodeCoverage>
		Public Sub New(ByVal connectionString As String)
			MyBase.New(connectionString)
			' Raises the per-command timeout to 150 seconds for every query and save made through
			' this instance. Only this constructor sets it.
			Me.Database.CommandTimeout = 150
		End Sub

		''' <summary>
		''' EF fills these auto-properties with live DbSet instances when the context is
		''' constructed, because each has a public setter. No code here assigns them.
		''' </summary>
		Public Property AccountEntities() As DbSet(Of AccountEntity)
		Public Property APIEventEntities() As DbSet(Of APIEventEntity)
		Public Property APIUserEntities() As DbSet(Of APIUserEntity)
		Public Property BlockedRequestEntities() As DbSet(Of BlockedRequestEntity)
		Public Property CountyEntities() As DbSet(Of CountyEntity)
		Public Property CountyFieldEntities() As DbSet(Of CountyFieldEntity)
		Public Property CountyGISAPIIntegrationEntities() As DbSet(Of CountyGISAPIIntegrationEntity)
		Public Property CountyPasswordChangeLogEntities() As DbSet(Of CountyPasswordChangeLogEntity)
		Public Property DocumentAlertHistoryEntities() As DbSet(Of DocumentAlertHistoryEntity)
		Public Property FAQEntities() As DbSet(Of FaqEntity)
		Public Property FieldEntities() As DbSet(Of FieldEntity)
		Public Property GISAPIRequestsEntities() As DbSet(Of GISAPIRequestEntity)
		Public Property HistoryEntities() As DbSet(Of HistoryEntity)
		Public Property LoginTrackingEntities() As DbSet(Of LoginTrackingEntity)
		Public Property OrderEntities() As DbSet(Of OrderEntity)
		Public Property PasswordChangeLogEntities() As DbSet(Of PasswordChangeLogEntity)
		Public Property PasswordResetKeyEntities() As DbSet(Of PasswordResetKeyEntity)
		Public Property PaymentSourceEntities() As DbSet(Of PaymentSourceEntity)
		Public Property ProductPurchaseEntities() As DbSet(Of ProductPurchaseEntity)
		Public Property PurchaseHistoryEntities() As DbSet(Of PurchaseHistoryEntity)
		Public Property SiteTermEntities() As DbSet(Of SiteTermEntity)
		Public Property StateEntities() As DbSet(Of StateEntity)
		Public Property SubscriptionDefinitionEntities() As DbSet(Of SubscriptionDefinitionEntity)
		Public Property SubscriptionEntities() As DbSet(Of SubscriptionEntity)
		Public Property SubscriptionProductEntities() As DbSet(Of SubscriptionProductEntity)
		Public Property SystemMessageEntities() As DbSet(Of SystemMessageEntity)
		Public Property UserDocumentAlertSettingEntities() As DbSet(Of UserDocumentAlertSettingEntity)
		Public Property UserDocumentAlertSettingFieldEntities() As DbSet(Of UserDocumentAlertSettingFieldEntity)
		Public Property UserEntities() As DbSet(Of UserEntity)
		Public Property UserRightEntities() As DbSet(Of UserRightEntity)
		Public Property UserTermsAgreementEntities() As DbSet(Of UserTermsAgreementEntity)

		Protected Overrides Sub OnModelCreating(ByVal modelBuilder As DbModelBuilder)

			' The base call runs first, so the registrations below are applied on top of EF's
			' default conventions.
			MyBase.OnModelCreating(modelBuilder)

			' EF calls this method once per context type and caches the resulting model for the
			' process. Registering these configurations here means the mappings apply to every
			' instance. A new DbSet whose table or columns differ from EF conventions needs its
			' own registration in this list.
			modelBuilder.Configurations.Add(New AccountEntityMap())
			modelBuilder.Configurations.Add(New ApiEventEntityMap())
			modelBuilder.Configurations.Add(New ApiUserEntityMap())
			modelBuilder.Configurations.Add(New BlockedRequestEntityMap())
			modelBuilder.Configurations.Add(New CountyEntityMap())
			modelBuilder.Configurations.Add(New CountyFieldEntityMap())
			modelBuilder.Configurations.Add(New CountyGISAPIIntegrationEntityMap())
			modelBuilder.Configurations.Add(New CountyPasswordChangeLogEntityMap())
			modelBuilder.Configurations.Add(New DocumentAlertHistoryEntityMap())
			modelBuilder.Configurations.Add(New FaqEntityMap())
			modelBuilder.Configurations.Add(New FieldEntityMap())
			modelBuilder.Configurations.Add(New GISAPIRequestEntityMap())
			modelBuilder.Configurations.Add(New HistoryEntityMap())
			modelBuilder.Configurations.Add(New LoginTrackingEntityMap())
			modelBuilder.Configurations.Add(New OrderEntityMap())
			modelBuilder.Configurations.Add(New PasswordChangeLogEntityMap())
			modelBuilder.Configurations.Add(New PasswordResetKeyEntityMap())
			modelBuilder.Configurations.Add(New PaymentSourceEntityMap())
			modelBuilder.Configurations.Add(New ProductPurchaseEntityMap())
			modelBuilder.Configurations.Add(New PurchaseHistoryEntityMap())
			modelBuilder.Configurations.Add(New SiteTermEntityMap())
			modelBuilder.Configurations.Add(New StateEntityMap())
			modelBuilder.Configurations.Add(New SubscriptionDefinitionEntityMap())
			modelBuilder.Configurations.Add(New SubscriptionEntityMap())
			modelBuilder.Configurations.Add(New SubscriptionProductEntityMap())
			modelBuilder.Configurations.Add(New SystemMessageEntityMap())
			modelBuilder.Configurations.Add(New UserEntityMap())
			modelBuilder.Configurations.Add(New UserRightEntityMap())
			modelBuilder.Configurations.Add(New UserTermsAgreementEntityMap())
			modelBuilder.Configurations.Add(New UserDocumentAlertSettingEntityMap())
			modelBuilder.Configurations.Add(New UserDocumentAlertSettingFieldEntityMap())

		End Sub
	End Class
End Namespace
