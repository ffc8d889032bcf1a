' Maps the key entity to the Keys table, whose primary key is a varchar string rather than a
' number. The table also holds an optional group id, a name, a description of up to 4096
' characters and a warning flag.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class KeyEntityMap : Inherits EntityTypeConfiguration(Of KeyEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("Keys")
        HasKey(Function(x) x.KeyId)
        ' With DatabaseGeneratedOption.None, the caller must set the string KeyID before saving.
        ' It is limited to 50 non-Unicode characters.
        [Property](Function(x) x.KeyId).HasColumnName("KeyID").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        [Property](Function(x) x.KeyGroupId).HasColumnName("KeyGroupID").IsOptional().HasColumnType("int")
        [Property](Function(x) x.KeyName).HasColumnName("KeyName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        [Property](Function(x) x.Description).HasColumnName("Description").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4096)
        [Property](Function(x) x.Warning).HasColumnName("Warning").IsOptional().HasColumnType("bit")
    End Sub
End Class
End Namespace
