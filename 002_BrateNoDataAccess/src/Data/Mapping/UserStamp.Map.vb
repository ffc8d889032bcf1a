' Maps UserStampEntity to the UserStamps table with explicit types, lengths and nullability; only
' ID is required, and the database generates it.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class UserStampEntityMap
    Inherits EntityTypeConfiguration(Of UserStampEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("UserStamps")
        HasKey(Function(x) x.Id)

        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' UserID may be NULL.
        Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsOptional.HasColumnType("int")
        ' Filename holds up to 150 non-Unicode characters, and longer names fail validation on
        ' save.
        Me.Property(Function(x) x.Filename).HasColumnName("Filename").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)

    End Sub
End Class

End Namespace
