' Maps blocked request records to the BlockedRequests table. Every column except UserName is
' required, and the user, county and document are held as plain integer IDs with no navigation
' links configured here.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class BlockedRequestEntityMap
        Inherits EntityTypeConfiguration(Of BlockedRequestEntity)

        Public Sub New()
            ToTable("BlockedRequests")
            HasKey(Function(x) x.Id)

            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.CountyId).HasColumnName("CountyID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.DocId).HasColumnName("DocID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.FileName).HasColumnName("FileName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(200)
            Me.Property(Function(x) x.UserName).HasColumnName("UserName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
            ' The date type keeps no time of day. A value of 14:30 on a given day is stored, and
            ' read back, as midnight of that day.
            Me.Property(Function(x) x.DateStamp).HasColumnName("DateStamp").IsRequired().HasColumnType("date")
        End Sub

    End Class
End Namespace
