' Configures how Entity Framework maps the lookup entity onto the eRequestLookups table, with a
' database-generated key and a required key text of at most 250 characters.
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class ERequestLookupEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of ERequestLookupEntity)


        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Sub New()
            'Properties
            Me.HasKey(Function(t) t.ERequestLookupId)


            Me.Property(Function(t) t.ERequestLookupId).IsRequired()

            Me.Property(Function(t) t.ERequestLookupKey).IsRequired.HasMaxLength(250)


            'Table and Column Mappings 
            Me.ToTable("eRequestLookups")
            ' The key property is stored in a column named ERequestStatusId rather than one
            ' matching its name, and the database assigns its value on insert.
            Me.Property(Function(t) t.ERequestLookupId).HasColumnName("ERequestStatusId").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.ERequestLookupKey).HasColumnName("ERequestLookupKey")

        End Sub

    End Class

End Namespace
