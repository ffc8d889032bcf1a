' Maps TorrensConsiderationTypeEntity to the TorrensConsiderationTypes table, stating each
' column's type, length and nullability explicitly.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TorrensConsiderationTypeEntityMap
    Inherits EntityTypeConfiguration(Of TorrensConsiderationTypeEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TorrensConsiderationTypes")
        ' The key is ConsiderationId rather than Id, and the database fills it in as an identity.
        HasKey(Function(x) x.ConsiderationId)

        ' Properties
        Me.Property(Function(x) x.ConsiderationId).HasColumnName("ConsiderationID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Name may hold up to 150 non-Unicode characters.
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")

    End Sub
End Class

End Namespace
