' Maps the custom field value entity onto the CustomFieldValues table, linking each value to a
' field and a document only through plain FieldID and DocID columns.
Namespace Data.Mapping

    Public Class CustomFieldValueEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.CustomFieldValueEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.FieldValueId)
            ' A value longer than 256 characters fails validation on save, before any SQL runs.
            MyClass.Property(Function(t) t.FieldValue).HasMaxLength(256)
            MyClass.ToTable("CustomFieldValues")
            MyClass.Property(Function(t) t.FieldValueId).HasColumnName("FieldValueID")
            MyClass.Property(Function(t) t.FieldId).HasColumnName("FieldID")
            MyClass.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            MyClass.Property(Function(t) t.FieldValue).HasColumnName("FieldValue")
        End Sub

    End Class

End Namespace
