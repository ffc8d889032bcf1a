' Maps the collateral entity onto the Collateral table, limiting the length of its text fields and
' naming its columns.
Namespace Data.Mapping

    Public Class CollateralEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.CollateralEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.CollateralId)
            ' Year is capped at four characters, so a five-character value fails validation on
            ' save.
            MyClass.Property(Function(t) t.Year).HasMaxLength(4)
            MyClass.Property(Function(t) t.Make).HasMaxLength(20)
            MyClass.Property(Function(t) t.VIN).HasMaxLength(25)
            MyClass.Property(Function(t) t.Notes).HasMaxLength(512)
            MyClass.ToTable("Collateral")
            MyClass.Property(Function(t) t.CollateralId).HasColumnName("CollateralID")
            ' DocumentId is mapped only as a plain DocID column, and no relationship is configured
            ' for it here.
            MyClass.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            MyClass.Property(Function(t) t.Year).HasColumnName("Year")
            MyClass.Property(Function(t) t.Make).HasColumnName("Make")
            MyClass.Property(Function(t) t.VIN).HasColumnName("VIN")
            MyClass.Property(Function(t) t.Notes).HasColumnName("Notes")

        End Sub

    End Class

End Namespace
