' Maps UserPrintEntity to the UserPrints table; every column is required, and the database
' generates UserPrintID as an identity.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class UserPrintEntityMap
    Inherits EntityTypeConfiguration(Of UserPrintEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("UserPrints")
        HasKey(Function(x) x.UserPrintId)

        Me.Property(Function(x) x.UserPrintId).HasColumnName("UserPrintID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsRequired.HasColumnType("int")
        ' The property is DocumentId but the column is DocID, and this call is the only link
        ' between the two names.
        Me.Property(Function(x) x.DocumentId).HasColumnName("DocID").IsRequired.HasColumnType("int")
        Me.Property(Function(x) x.Page).HasColumnName("Page").IsRequired.HasColumnType("int")
        Me.Property(Function(x) x.DateStamp).HasColumnName("DateStamp").IsRequired.HasColumnType("datetime")
        ' WorkStation is required non-Unicode varchar, and a value over 75 characters fails
        ' validation before saving.
        Me.Property(Function(x) x.WorkStation).HasColumnName("WorkStation").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(75)
    End Sub

End Class

End Namespace
