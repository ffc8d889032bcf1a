' Maps a change log for county credentials to the CountyPasswordChangeLog table. Each row holds
' the county ID, username, encrypted password text, update time, and the server and database
' names, and all of these are required.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class CountyPasswordChangeLogEntityMap
        Inherits EntityTypeConfiguration(Of CountyPasswordChangeLogEntity)

        Public Sub New()
            ToTable("CountyPasswordChangeLog")
            HasKey(Function(x) x.CountyPasswordChangeLogId)

            ' The key is a bigint identity, so the property is a Long and the database assigns it
            ' on insert.
            Me.Property(Function(x) x.CountyPasswordChangeLogId).HasColumnName("CountyPasswordChangeLogId").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.CountyId).HasColumnName("CountyID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.Username).HasColumnName("Username").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' The stored value is capped at 50 non-Unicode characters, so whatever produces the
            ' encrypted text must keep it within that length.
            Me.Property(Function(x) x.EncryptedPassword).HasColumnName("EncryptedPassword").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.UpdatedOn).HasColumnName("UpdatedOn").IsRequired().HasColumnType("datetime")
            Me.Property(Function(x) x.Server).HasColumnName("Server").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.Database).HasColumnName("Database").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        End Sub

    End Class
End Namespace
