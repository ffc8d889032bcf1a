' Configures how Entity Framework maps lookup value rows onto the eRequestLookupValues table and
' ties each row to a parent lookup through eRequestLookupId.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Namespace Data.Mapping

    Public Class ERequestLookupValueEntityMap
        Inherits EntityTypeConfiguration(Of ERequestLookupValueEntity)

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Sub New()

            Me.HasKey(Function(t) t.eRequestLookupValueId)

            Me.Property(Function(x) x.eRequestLookupValueId).IsRequired()
            Me.Property(Function(t) t.eRequestLookupId).IsRequired()

            ' IsUnicode(False) gives non-Unicode columns (varchar on SQL Server), so characters
            ' outside the column's code page may not be stored intact.
            Me.Property(Function(x) x.Key).IsRequired().IsUnicode(False).HasMaxLength(250)
            Me.Property(Function(x) x.Value).IsRequired().IsUnicode(False).HasMaxLength(250)

            Me.ToTable("eRequestLookupValues")

            Me.Property(Function(t) t.eRequestLookupValueId).HasColumnName("eRequestLookupValueId").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.eRequestLookupId).HasColumnName("eRequestLookupId")
            Me.Property(Function(t) t.Key).HasColumnName("Key")
            Me.Property(Function(t) t.Value).HasColumnName("Value")

            ' Every value row must have a parent lookup, and WithMany with no argument adds no
            ' collection on the lookup side. The foreign key is the existing eRequestLookupId
            ' property, not an extra column.
            Me.HasRequired(Of ERequestLookupEntity)(Function(Model) Model.eRequestLookupEntity).WithMany().HasForeignKey(Function(model) model.eRequestLookupId)
        End Sub


    End Class

End Namespace
