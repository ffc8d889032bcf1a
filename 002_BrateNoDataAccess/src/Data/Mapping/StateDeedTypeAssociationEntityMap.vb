' Maps StateDeedTypeAssociationEntity to a link table with its own identity key. Each row joins
' one state deed type to one instrument through two required foreign keys.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Data.Mapping

    Public Class StateDeedTypeAssociationEntityMap
        Inherits EntityTypeConfiguration(Of StateDeedTypeAssociationEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.StateDeedTypeAssociationId)

            ToTable("StateDeedTypeAssociations")
            Me.Property(Function(t) t.StateDeedTypeAssociationId).HasColumnName("StateDeedTypeAssociationId").IsRequired().HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.StateDeedTypeId).HasColumnName("StateDeedTypeId").IsRequired()
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentId").IsRequired()
            ' WithMany() with no argument declares a one-to-many link whose principal side has no
            ' collection property, so navigation runs only from the association outward.
            ' HasRequired makes both keys non-nullable.
            Me.HasRequired(Function(model) model.StateDeedTypeEntity).WithMany().HasForeignKey(Function(model) model.StateDeedTypeId)
            Me.HasRequired(Function(model) model.InstrumentEntity).WithMany().HasForeignKey(Function(model) model.InstrumentId)
        End Sub

    End Class

End Namespace
