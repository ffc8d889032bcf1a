' Maps the marriage field entity to the MarriageFields table with an int key generated by the
' database and a required description.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class MarriageFieldEntityMap : Inherits EntityTypeConfiguration(Of MarriageFieldEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("MarriageFields")
        HasKey(Function(x) x.MarriageFieldId)
        [Property](Function(x) x.MarriageFieldId).HasColumnName("MarriageFieldID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' Description cannot be null and is stored as a varchar of at most 50 non-Unicode
        ' characters.
        [Property](Function(x) x.Description).HasColumnName("Description").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
    End Sub
End Class
End Namespace
