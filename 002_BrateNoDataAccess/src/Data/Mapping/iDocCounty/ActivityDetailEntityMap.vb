' Maps ActivityDetailEntity onto the ActivityDetails table. Each row has a database-generated key
' and a required ActivityID, an int of the same type as the key in ActivityEntityMap.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class ActivityDetailEntityMap
        Inherits EntityTypeConfiguration(Of ActivityDetailEntity)

        Public Sub New()
            Me.ToTable("ActivityDetails")
            Me.HasKey(Of Integer)(Function(x) x.ActivityDetailId)
            Me.Property(Function(x) x.ActivityDetailId).HasColumnName("ActivityDetailID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.ActivityId).HasColumnName("ActivityID").IsRequired().HasColumnType("int")
            ' PageNumber is the only optional int here. PrintType must always be present, and
            ' Details holds at most 50 non-Unicode characters.
            Me.Property(Function(x) x.PageNumber).HasColumnName("PageNumber").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.PrintType).HasColumnName("PrintType").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.Details).HasColumnName("Details").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        End Sub
    End Class
End Namespace
