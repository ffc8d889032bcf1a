' Maps EPackageRejectionEntity onto the ePackageRejections table, setting each column's name, SQL
' type and nullability explicitly instead of leaving them to conventions. Each row links an
' ePackage id to a rejection reason id, with an optional document sequence and optional text.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class EPackageRejectionEntityMap
        Inherits EntityTypeConfiguration(Of EPackageRejectionEntity)

        Public Sub New()
            ToTable("ePackageRejections")

            HasKey(Function(x) x.Id)

            ' Identity means the database assigns Id on insert and EF reads it back after saving,
            ' so new rows need no Id set.
            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.EPackageId).HasColumnName("ePackageID").IsRequired.HasColumnType("int")
            Me.Property(Function(x) x.DocumentSequence).HasColumnName("DocumentSequence").IsOptional.HasColumnType("int")
            Me.Property(Function(x) x.ERejectionReasonId).HasColumnName("eRejectionReasonID").IsRequired.HasColumnType("int")
            ' A non-Unicode varchar capped at 250 characters; with EF validation on, longer text
            ' is rejected before the insert.
            Me.Property(Function(x) x.ERejectionText).HasColumnName("eRejectionText").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(250)
        End Sub

    End Class

End Namespace
