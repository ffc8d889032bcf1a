' Maps ERejectionReasonEntity onto the eRejectionReasons table with an identity key and explicitly
' typed columns, all optional except the key.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class ERejectionReasonEntityMap
        Inherits EntityTypeConfiguration(Of ERejectionReasonEntity)

        Public Sub New()
            ToTable("eRejectionReasons")

            HasKey(Function(x) x.ERejectionReasonId)

            ' The database generates the key on insert, so a new reason's id is known only after
            ' saving.
            Me.Property(Function(x) x.ERejectionReasonId).HasColumnName("eRejectionReasonID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Non-Unicode varchar limited to 150 characters; a longer reason fails EF's length
            ' validation on save.
            Me.Property(Function(x) x.Reason).HasColumnName("Reason").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
            Me.Property(Function(x) x.SortOrder).HasColumnName("SortOrder").IsOptional.HasColumnType("int")
            Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
        End Sub

    End Class

End Namespace
