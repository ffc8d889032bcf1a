Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    ''' <summary>
    ''' The constructor only records settings on this configuration object; they take effect when an
    ''' instance is added to the model's configurations, and EF then applies them all together when
    ''' the model is built.
    ''' </summary>
    Public Class CustomFieldGroupEntityMap
        Inherits EntityTypeConfiguration(Of CustomFieldGroupEntity)
        <ExcludeFromCodeCoverage>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.FieldGroupID)

            ' Properties
            Me.Property(Function(t) t.GroupName) _
                .HasMaxLength(20)

            ' TabName allows only 8 characters.
            Me.Property(Function(t) t.TabName) _
                .HasMaxLength(8)

            ' With Identity, the database assigns FieldGroupID on insert, and EF reads the
            ' generated value back into the entity after saving.
            Me.Property(Function(t) t.FieldGroupID) _
                .HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)

            ' Table & Column Mappings
            Me.ToTable("CustomFieldGroups")
            ' These names match the property names. Because they are written out, renaming a
            ' property without changing these strings keeps it mapped to the same column.
            Me.Property(Function(t) t.FieldGroupID).HasColumnName("FieldGroupID")
            Me.Property(Function(t) t.GroupName).HasColumnName("GroupName")
            Me.Property(Function(t) t.TabName).HasColumnName("TabName")
        End Sub
    End Class
End Namespace
