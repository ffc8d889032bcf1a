' Maps the department entity onto the Departments table, limiting its text fields and pairing
' properties with columns whose names are often shorter, such as DeptID for DepartmentId and
' NextAvailNumber for NextAvailableNumber. No relationships are set up, so the map covers only
' scalar columns.
Namespace Data.Mapping
    Public Class DepartmentEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.DepartmentEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.DepartmentId)
            ' DepartmentName allows only 18 characters, so a 19-character name fails validation on
            ' save.
            MyClass.Property(Function(t) t.DepartmentName).HasMaxLength(18)
            MyClass.Property(Function(t) t.DocumentNumberPrefix).HasMaxLength(8)
            MyClass.Property(Function(t) t.DocumentNumberFormat).HasMaxLength(40)
            MyClass.Property(Function(t) t.DocumentNumberMask).HasMaxLength(40)
            ' DepartmentCode allows ten characters and is stored in the DeptCode column below.
            MyClass.Property(Function(t) t.DepartmentCode).HasMaxLength(10)
            MyClass.Property(Function(t) t.OfficeName).HasMaxLength(50)
            MyClass.ToTable("Departments")
            ' From here down, each property keeps its own name in code but reads and writes the
            ' column named in its string. Renaming a column in the database therefore means
            ' changing only the matching string here.
            MyClass.Property(Function(t) t.DepartmentId).HasColumnName("DeptID")
            MyClass.Property(Function(t) t.DepartmentName).HasColumnName("DeptName")
            MyClass.Property(Function(t) t.UseAutoNumber).HasColumnName("UseAutoNumber")
            MyClass.Property(Function(t) t.DocumentNumberPrefix).HasColumnName("DocNumberPrefix")
            ' DocumentNumberLength has no length limit here, and its SQL type follows Entity
            ' Framework conventions for its CLR type.
            MyClass.Property(Function(t) t.DocumentNumberLength).HasColumnName("DocNumberLength")
            MyClass.Property(Function(t) t.NextAvailableNumber).HasColumnName("NextAvailNumber")
            MyClass.Property(Function(t) t.IsActive).HasColumnName("Active")
            MyClass.Property(Function(t) t.ExportToDALDADEX).HasColumnName("ExportToDALDADEX")
            MyClass.Property(Function(t) t.DocumentNumberFormat).HasColumnName("DocNumberFormat")
            MyClass.Property(Function(t) t.DocumentNumberMask).HasColumnName("DocNumberMask")
            MyClass.Property(Function(t) t.DepartmentCode).HasColumnName("DeptCode")
            MyClass.Property(Function(t) t.OfficeName).HasColumnName("OfficeName")
            MyClass.Property(Function(t) t.ExportToiDoc).HasColumnName("ExportToiDoc")
            MyClass.Property(Function(t) t.UseAutoNumberDirectIndex).HasColumnName("UseAutoNumberDirectIndex")
            MyClass.Property(Function(t) t.ShowValidatedDate).HasColumnName("ShowValidatedDate")
            MyClass.Property(Function(t) t.ShowValidatedTodayOnSearch).HasColumnName("ShowValidatedTodayOnSearch")
            MyClass.Property(Function(t) t.ShowOtherValidatedDateOnSearch).HasColumnName("ShowOtherValidatedDateOnSearch")
            MyClass.Property(Function(t) t.DateValidatedOnSearch).HasColumnName("DateValidatedOnSearch")
            MyClass.Property(Function(t) t.PriaTranslationValue).HasColumnName("PriaTranslationValue")
            MyClass.Property(Function(t) t.ResetNextAvailableDocumentNumberYearly).HasColumnName("ResetNextAvailableDocumentNumberYearly")
        End Sub

    End Class

End Namespace
