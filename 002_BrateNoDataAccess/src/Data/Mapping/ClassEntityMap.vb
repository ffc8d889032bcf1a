' Maps the class entity onto the Classes table, with key ClassID and a ClassName limited to 30
' characters, which Entity Framework checks on save.
Namespace Data.Mapping

    Public Class ClassEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.ClassEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.ClassId)
            MyClass.Property(Function(t) t.ClassName).HasMaxLength(30)
            MyClass.ToTable("Classes")
            MyClass.Property(Function(t) t.ClassId).HasColumnName("ClassID")
            MyClass.Property(Function(t) t.ClassName).HasColumnName("ClassName")
        End Sub

    End Class

End Namespace
