' Maps the event log field entity onto the EventLogFields table for Entity Framework's code-first
' model. Each property is bound to a named column with its SQL type, its nullability and its
' varchar length limit.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class EventLogFieldEntityMap : Inherits EntityTypeConfiguration(Of EventLogFieldEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("EventLogFields")
        HasKey(Function(x) x.FieldId)
        ' FieldId is an identity column, so the database assigns it on insert and any value set
        ' beforehand is not sent.
        [Property](Function(x) x.FieldId).HasColumnName("FieldID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        [Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        [Property](Function(x) x.Template).HasColumnName("Template").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(128)
    End Sub
End Class
End Namespace
