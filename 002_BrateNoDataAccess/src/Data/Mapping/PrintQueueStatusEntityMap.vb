' Maps print queue statuses to the PrintQueueStatuses table: a key plus a required description of
' up to 25 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class PrintQueueStatusEntityMap
    Inherits EntityTypeConfiguration(Of PrintQueueStatusEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("PrintQueueStatuses")
        Me.HasKey(Function(x) x.PrintQueueStatusId)

        ' Unlike the int keys in the other maps, this identity key is bigint, so the entity
        ' property has to be a 64-bit Long to match.
        Me.Property(Function(x) x.PrintQueueStatusId).HasColumnName("PrintQueueStatusID").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.Description).HasColumnName("Description").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)
    End Sub
End Class
End Namespace
