' Maps request types to table eRequestTypes, keyed by an id the application supplies, with a
' required varchar name of at most 30 characters.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class ERequestTypeEntityMap
    Inherits EntityTypeConfiguration(Of ERequestTypeEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.ERequestTypeId)

        ' Properties
        Me.Property(Function(t) t.ERequestTypeId).IsRequired()
        Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(30).IsUnicode(False)

        ' Table & Column Mappings
        Me.ToTable("eRequestTypes")
        ' Because the key is not generated, inserting a type whose id already exists fails on the
        ' primary key.
        Me.Property(Function(t) t.ERequestTypeId).HasColumnName("ERequestTypeId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        Me.Property(Function(t) t.Name).HasColumnName("Name")

    End Sub
End Class
End Namespace
