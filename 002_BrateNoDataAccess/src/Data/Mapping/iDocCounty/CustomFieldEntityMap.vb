' Maps CustomFieldEntity to the CustomFields table as name/value text pairs attached to a document
' through the optional DocID column.
Option Explicit On
Option Strict On

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
Public Class CustomFieldEntityMap
    Inherits EntityTypeConfiguration(Of CustomFieldEntity)

    Public Sub New()

        ' table
        ToTable("CustomFields")

        ' key
        HasKey(Function(x) x.CustomFieldId)

        ' properties
        Me.Property(Function(x) x.CustomFieldId).IsRequired().HasColumnType("int").HasColumnName("CustomFieldID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.DocumentId).IsOptional().HasColumnType("int").HasColumnName("DocID")
        ' Names are capped at 30 characters and values at 256. Both are optional, so a row may
        ' hold a name with no value or the reverse.
        Me.Property(Function(x) x.FieldName).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30).HasColumnName("FieldName")
        Me.Property(Function(x) x.FieldValue).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(256).HasColumnName("FieldValue")

    End Sub

End Class
End Namespace
