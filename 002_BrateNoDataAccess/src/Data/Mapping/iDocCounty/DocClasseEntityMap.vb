' Maps DocumentClassEntity to the DocClasses table, where each row gives one class name for the
' document referenced by the optional DocID column.
Option Explicit On
Option Strict On

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
Public Class DocClasseEntityMap
    Inherits EntityTypeConfiguration(Of DocumentClassEntity)

    Public Sub New()

        ' table
        ToTable("DocClasses")

        ' key
        HasKey(Function(x) x.DocClassId)

        ' properties
        Me.Property(Function(x) x.DocClassId).IsRequired().HasColumnType("int").HasColumnName("DocClassID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.DocumentId).IsOptional().HasColumnType("int").HasColumnName("DocID")
        ' A document can carry several classes, one row each, and each name is limited to 30
        ' characters.
        Me.Property(Function(x) x.ClassName).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30).HasColumnName("ClassName")


    End Sub

End Class
End Namespace
