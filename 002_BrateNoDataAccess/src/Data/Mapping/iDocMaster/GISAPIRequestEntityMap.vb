' Maps GISAPIRequest onto the GISAPIRequests table. Each row records a county key, an IP address,
' an encrypted document id, a plain document id and a time stamp. Every column is required, so an
' insert with any string value null is rejected on save.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
    Public Class GISAPIRequestEntityMap
        Inherits EntityTypeConfiguration(Of GISAPIRequestEntity)

        Public Sub New()
            ' Table
            ToTable("GISAPIRequests")

            ' Primary Key
            HasKey(Function(x) x.Id)

            ' Columns
            [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' CountyKey uses the same varchar(32) width as Key in Counties, but no relationship is
            ' configured between them.
            [Property](Function(x) x.CountyKey).HasColumnName("CountyKey").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(32)
            [Property](Function(x) x.IpAddress).HasColumnName("IPAddress").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15)
            [Property](Function(x) x.EncryptedDocumentId).HasColumnName("EncryptedDocumentID").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(500)
            [Property](Function(x) x.DocumentId).HasColumnName("DocumentID").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            [Property](Function(x) x.TimeStamp).HasColumnName("TimeStamp").IsRequired().HasColumnType("datetime")
        End Sub
    End Class

End Namespace
