' Maps one field-and-value entry of an alert setting to the UserDocumentAlertSettingFields table,
' keyed by a bigint identity.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class UserDocumentAlertSettingFieldEntityMap
        Inherits EntityTypeConfiguration(Of UserDocumentAlertSettingFieldEntity)

        Public Sub New()
            ToTable("UserDocumentAlertSettingFields")
            HasKey(Function(x) x.UserDocumentAlertSettingFieldId)

            Me.Property(Function(x) x.UserDocumentAlertSettingFieldId).HasColumnName("UserDocumentAlertSettingFieldId").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' The parent setting ID is a bigint, matching the key type of
            ' UserDocumentAlertSettings. Nullability for this and the next two columns follows
            ' EF's convention for their CLR types.
            Me.Property(Function(x) x.UserDocumentAlertSettingId).HasColumnName("UserDocumentAlertSettingId").HasColumnType("bigint")
            Me.Property(Function(x) x.DocumentAlertFieldId).HasColumnName("DocumentAlertFieldId").HasColumnType("int")
            ' The value is stored as text of at most 255 characters, whatever kind of field it
            ' belongs to.
            Me.Property(Function(x) x.DocumentAlertFieldValue).HasColumnName("DocumentAlertFieldValue").HasColumnType("varchar").HasMaxLength(255)
        End Sub
    End Class
End Namespace
