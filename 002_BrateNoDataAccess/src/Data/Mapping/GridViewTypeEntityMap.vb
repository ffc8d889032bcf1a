' Maps the grid view type entity to the GridViewTypes table with an int key and an optional name
' of up to 25 characters.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class GridViewTypeEntityMap : Inherits EntityTypeConfiguration(Of GridViewTypeEntity)
    Public Sub New()
        Me.ToTable("GridViewTypes")
        HasKey(Function(x) x.GridViewTypeId)
        ' DatabaseGeneratedOption.None means the database does not generate this key, so callers
        ' must supply GridViewTypeID before inserting.
        [Property](Function(x) x.GridViewTypeId).HasColumnName("GridViewTypeID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        [Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)
    End Sub
End Class
End Namespace
