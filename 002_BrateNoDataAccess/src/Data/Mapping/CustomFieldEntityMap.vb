' Maps the custom field entity onto the CustomFields table, declaring FieldID as a database
' identity and limiting the lengths of the name and type.
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Data.Mapping

    Public Class CustomFieldEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.CustomFieldEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.FieldId)
            MyClass.Property(Function(t) t.FieldName).HasMaxLength(30)
            MyClass.Property(Function(t) t.FieldType).HasMaxLength(4)
            ' Because FieldID is an identity column, the INSERT leaves it out and Entity Framework
            ' reads back the value the database generated. Any value set on a new field before
            ' saving is ignored.
            MyClass.Property(Function(t) t.FieldId).HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            MyClass.ToTable("CustomFields")
            MyClass.Property(Function(t) t.FieldId).HasColumnName("FieldID")
            ' FieldGroupId is mapped as a plain column, and no relationship is configured for it
            ' in this map.
            MyClass.Property(Function(t) t.FieldGroupId).HasColumnName("FieldGroupID")
            MyClass.Property(Function(t) t.FieldName).HasColumnName("FieldName")
            MyClass.Property(Function(t) t.FieldType).HasColumnName("FieldType")
            MyClass.Property(Function(t) t.MaxLength).HasColumnName("MaxLength")
            MyClass.Property(Function(t) t.ListValues).HasColumnName("ListValues")
            MyClass.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
        End Sub

    End Class

End Namespace
