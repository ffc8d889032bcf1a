' Maps the assessor number entity onto the AssessorNumbers table, setting its key, column names
' and text length for Entity Framework's model.
Namespace Data.Mapping
    Public Class AssessorNumberEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.AssessorNumberEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.AssessorId)
            ' A 31-character AssessorNumber1 fails Entity Framework validation on save, before any
            ' SQL is sent.
            MyClass.Property(Function(t) t.AssessorNumber1).HasMaxLength(30)
            MyClass.ToTable("AssessorNumbers")
            MyClass.Property(Function(t) t.AssessorId).HasColumnName("AssessorID")
            MyClass.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            ' The property name differs from the column name, so this rename is needed for reads
            ' and writes to reach the column.
            MyClass.Property(Function(t) t.AssessorNumber1).HasColumnName("AssessorNumber")
            MyClass.Property(Function(t) t.FromReceipt).HasColumnName("FromReceipt")
            MyClass.Property(Function(t) t.Sort).HasColumnName("Sort").HasColumnType("int")
        End Sub

    End Class

End Namespace
