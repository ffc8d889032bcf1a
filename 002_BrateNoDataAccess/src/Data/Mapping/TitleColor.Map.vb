' Maps TitleColorEntity to the TitleColors table, giving each column its SQL Server type, length
' and nullability; ID is an identity assigned by the database.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TitleColorEntityMap
    Inherits EntityTypeConfiguration(Of TitleColorEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TitleColors")
        HasKey(Function(x) x.Id)

        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Code is capped at 5 characters, one fewer than the body type and make codes.
        Me.Property(Function(x) x.Code).HasColumnName("Code").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(5)
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        ' The Active column allows NULL.
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
    End Sub

End Class

End Namespace
