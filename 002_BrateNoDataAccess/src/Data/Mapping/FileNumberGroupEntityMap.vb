' Configures how the file number group entity is stored in the FileNumberGroups table. Each column
' gets a name, a SQL type, a nullability rule and, for the text columns, a varchar length limit.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class FileNumberGroupEntityMap : Inherits EntityTypeConfiguration(Of FileNumberGroupEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("FileNumberGroups")
        HasKey(Function(x) x.Id)
        ' ID is an identity key, so the database generates it on insert.
        [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        [Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
        [Property](Function(x) x.FieldLabel).HasColumnName("FieldLabel").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' AutoFileEnabled is a required bit, so the entity must carry a value on every save.
        ' NextAvailFileNumber below is an optional int and may be stored as null.
        [Property](Function(x) x.AutoFileEnabled).HasColumnName("AutoFileEnabled").IsRequired().HasColumnType("bit")
        [Property](Function(x) x.NextAvailFileNumber).HasColumnName("NextAvailFileNumber").IsOptional().HasColumnType("int")
        [Property](Function(x) x.ConditionalStatement).HasColumnName("ConditionalStatement").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
    End Sub
End Class
End Namespace
