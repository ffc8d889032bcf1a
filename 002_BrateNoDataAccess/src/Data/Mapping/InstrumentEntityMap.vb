' Maps instrument records to the Instruments table, setting the key, string length limits, a
' column for each property and two one-to-many links, one to group-membership rows and one to
' department-assignment rows. EF reads this configuration when the model is built, so the order of
' the calls in the constructor does not matter.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class InstrumentEntityMap
        Inherits EntityTypeConfiguration(Of InstrumentEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' The key is set explicitly because EF's convention looks for Id or
            ' InstrumentEntityId, and InstrumentId matches neither.
            HasKey(Function(t) t.InstrumentId)

            ' These limits cap the string columns; for example, a Code of 16 characters fails
            ' validation on save, while 15 passes.
            Me.Property(Function(t) t.Name).HasMaxLength(50)
            Me.Property(Function(t) t.Code).HasMaxLength(15)
            Me.Property(Function(t) t.Party1).HasMaxLength(20)
            Me.Property(Function(t) t.Party2).HasMaxLength(20)
            Me.Property(Function(t) t.DocLabel).HasMaxLength(256)
            Me.Property(Function(t) t.DocumentLabel2).HasMaxLength(256)

            ToTable("Instruments")

            ' Where a column differs from its property only in Id versus ID casing, the mapping
            ' still pins the exact column name.
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentID")
            Me.Property(Function(t) t.BookTypeId).HasColumnName("BookTypeID")
            Me.Property(Function(t) t.FeeStructureId).HasColumnName("FeeStructureID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Code).HasColumnName("Code")
            Me.Property(Function(t) t.IsDocumentType).HasColumnName("IsDocumentType")
            Me.Property(Function(t) t.Party1).HasColumnName("Party1")
            Me.Property(Function(t) t.Party2).HasColumnName("Party2")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            Me.Property(Function(t) t.CanRelease).HasColumnName("CanRelease")
            Me.Property(Function(t) t.Restricted).HasColumnName("Restricted")
            Me.Property(Function(t) t.FieldGroupId).HasColumnName("FieldGroupID")
            Me.Property(Function(t) t.ShowMainTab).HasColumnName("ShowMainTab")
            Me.Property(Function(t) t.ShowNotesTab).HasColumnName("ShowNotesTab")
            Me.Property(Function(t) t.ShowFeeTab).HasColumnName("ShowFeeTab")
            Me.Property(Function(t) t.ShowRelatingTab).HasColumnName("ShowRelatingTab")
            Me.Property(Function(t) t.ShowLegalsTab).HasColumnName("ShowLegalsTab")
            Me.Property(Function(t) t.ShowExtendedTab).HasColumnName("ShowExtendedTab")
            Me.Property(Function(t) t.ShowAssessorTab).HasColumnName("ShowAssessorTab")
            Me.Property(Function(t) t.ShowCollateralTab).HasColumnName("ShowCollateralTab")
            Me.Property(Function(t) t.DocLabel).HasColumnName("DocLabel")
            Me.Property(Function(t) t.LienSearch).HasColumnName("LienSearch")
            Me.Property(Function(t) t.WorkflowSchemaId).HasColumnName("WorkflowSchemaID")
            ' DocumentLabel2 is stored under the shorter column name DocLabel2, beside DocLabel
            ' above, so raw SQL must use DocLabel2.
            Me.Property(Function(t) t.DocumentLabel2).HasColumnName("DocLabel2")
            Me.Property(Function(t) t.SalesReport).HasColumnName("SalesReport")
            ' ERecord is stored in column eRecord, and ERecordingSchemaId below in
            ' eRecordingSchemaID.
            Me.Property(Function(t) t.ERecord).HasColumnName("eRecord")
            Me.Property(Function(t) t.MortgageRegistration).HasColumnName("MortgageRegistration")
            Me.Property(Function(t) t.PT55).HasColumnName("PT55")
            Me.Property(Function(t) t.FileNumberGroupId).HasColumnName("FileNumberGroupID")
            Me.Property(Function(t) t.HasLabelsDefined).HasColumnName("HasLabelsDefined")
            Me.Property(Function(t) t.ERecordingSchemaId).HasColumnName("eRecordingSchemaID")
            Me.Property(Function(t) t.ExportToiDoc).HasColumnName("ExportToiDoc")

            Me.Property(Function(t) t.ShowBirthTab).HasColumnName("ShowBirthTab")
            Me.Property(Function(t) t.ShowDeathTab).HasColumnName("ShowDeathTab")
            Me.Property(Function(t) t.ShowCPLTab).HasColumnName("ShowCPLTab")
            Me.Property(Function(t) t.ShowBusinessRegistrationTab).HasColumnName("ShowBusinessRegistrationTab")
            Me.Property(Function(t) t.IsProtected).HasColumnName("IsProtected")

            ' Each instrument owns a collection of group-membership rows whose InstrumentId points
            ' back to it. WithOptional lets such a row exist with no instrument, so the foreign
            ' key is nullable, and EF6 does not cascade deletes on optional links by default.
            HasMany(Of InstrumentGroupInstrumentEntity)(Function(model) model.InstrumentGroups).WithOptional().HasForeignKey(Function(model) model.InstrumentId)
            ' Department assignments follow the same pattern, but the dependent's property is
            ' spelled InstrumentID, so the lambda must use that exact name.
            HasMany(Of DepartmentInstrumentEntity)(Function(model) model.DepartmentInstruments).WithOptional().HasForeignKey(Function(model) model.InstrumentID)
        End Sub
    End Class

End Namespace
