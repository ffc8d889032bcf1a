' Maps the book type entity onto the BookTypes table, setting text lengths, column names and the
' SQL types of the page padding settings. The RowVersion mapping makes every update and delete of
' a book type check for concurrent changes, so code that saves one must be ready for a concurrency
' failure.
Namespace Data.Mapping

    Public Class BookTypeEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.BookTypeEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.BookTypeId)
            MyClass.Property(Function(t) t.TypeName).HasMaxLength(30)
            MyClass.Property(Function(t) t.AutoNumberFormat).HasMaxLength(20)
            MyClass.Property(Function(t) t.CurrentBookName).HasMaxLength(30)
            MyClass.Property(Function(t) t.CurrentVolCertName).HasMaxLength(10)
            MyClass.ToTable("BookTypes")
            MyClass.Property(Function(t) t.BookTypeId).HasColumnName("BookTypeID")
            MyClass.Property(Function(t) t.TypeName).HasColumnName("TypeName")
            MyClass.Property(Function(t) t.AutoNumberFormat).HasColumnName("AutoNumberFormat")
            MyClass.Property(Function(t) t.AutoNumberLength).HasColumnName("AutoNumberLength")
            MyClass.Property(Function(t) t.CurrentBookId).HasColumnName("CurrentBookID")
            MyClass.Property(Function(t) t.CurrentBookNumber).HasColumnName("CurrentBookNumber")
            MyClass.Property(Function(t) t.MaxPagesPerBook).HasColumnName("MaxPagesPerBook")
            ' The column is NextAvailPage rather than the property name, so this mapping is what
            ' lets reads and writes reach it.
            MyClass.Property(Function(t) t.NextAvailablePage).HasColumnName("NextAvailPage")
            MyClass.Property(Function(t) t.CurrentBookName).HasColumnName("CurrentBookName")
            MyClass.Property(Function(t) t.IncrementBy).HasColumnName("IncrementBy")
            MyClass.Property(Function(t) t.AutoBookEnabled).HasColumnName("AutoBookEnabled")
            MyClass.Property(Function(t) t.CurrentVolCertName).HasColumnName("CurrentVolCertName")
            MyClass.Property(Function(t) t.AllowOverage).HasColumnName("AllowOverage")
            MyClass.Property(Function(t) t.AutoRoll).HasColumnName("AutoRoll")
            MyClass.Property(Function(t) t.AllowSpanMultipleBooks).HasColumnName("AllowSpanMultipleBooks")
            ' As a row version, the value is generated by the database and added to the WHERE
            ' clause of updates and deletes. If another writer changed the row first, zero rows
            ' match and Entity Framework throws a concurrency exception instead of overwriting.
            MyClass.Property(Function(t) t.RowVersion).HasColumnName("RowVersion").IsRowVersion
            MyClass.Property(Function(t) t.PadPage).HasColumnName("PadPage").IsRequired.HasColumnType("bit")
            MyClass.Property(Function(t) t.PagePaddingLength).HasColumnName("PagePaddingLength").HasColumnType("int")
            ' Stored as required, non-Unicode varchar(1), so a null value fails validation on save
            ' and so does a two-character string.
            MyClass.Property(Function(t) t.PagePaddingCharacter).HasColumnName("PagePaddingCharacter").HasColumnType("varchar").HasMaxLength(1).IsRequired().IsUnicode(False)

        End Sub

    End Class

End Namespace
