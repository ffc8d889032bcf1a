' Maps a user's alert setting for a county to the UserDocumentAlertSettings table, recording when
' the setting was added and, optionally, when it was removed.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class UserDocumentAlertSettingEntityMap
        Inherits EntityTypeConfiguration(Of UserDocumentAlertSettingEntity)

        Public Sub New()
            ToTable("UserDocumentAlertSettings")
            HasKey(Function(x) x.UserDocumentAlertSettingId)

            ' The key is a bigint identity, so the property is a Long.
            ' UserDocumentAlertSettingFields refers to it through a bigint column of the same
            ' name.
            Me.Property(Function(x) x.UserDocumentAlertSettingId).HasColumnName("UserDocumentAlertSettingId").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.UserId).HasColumnName("UserId").HasColumnType("int").IsRequired()
            Me.Property(Function(x) x.CountyId).HasColumnName("CountyId").HasColumnType("int").IsRequired()
            Me.Property(Function(x) x.DateAdded).HasColumnName("DateAdded").HasColumnType("datetime").IsRequired()
            ' A NULL DateRemoved means no removal date has been recorded for the setting.
            Me.Property(Function(x) x.DateRemoved).HasColumnName("DateRemoved").HasColumnType("datetime").IsOptional()
        End Sub
    End Class
End Namespace
