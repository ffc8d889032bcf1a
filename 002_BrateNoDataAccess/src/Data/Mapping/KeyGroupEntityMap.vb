Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
''' <summary>
''' Maps KeyGroupEntity onto the KeyGroups table for Entity Framework, fixing its key, column names,
''' types and limits once added to the model builder's configurations.
''' </summary>
Public Class KeyGroupEntityMap : Inherits EntityTypeConfiguration(Of KeyGroupEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("KeyGroups")
        ' KeyGroupId is both the primary key and the identity column below, so inserts take their
        ' key from the database.
        HasKey(Function(x) x.KeyGroupId)
        ' Identity key: the database assigns KeyGroupID on insert. GroupName is optional and holds
        ' at most 50 characters.
        [Property](Function(x) x.KeyGroupId).HasColumnName("KeyGroupID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        [Property](Function(x) x.GroupName).HasColumnName("GroupName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
    End Sub
End Class
End Namespace
