' Maps the grid view entity to the GridViews table. It sets an identity key, a short optional
' name, two required int columns for the user and the grid view type, and a view data column.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class GridViewEntityMap : Inherits EntityTypeConfiguration(Of GridViewEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("GridViews")
        HasKey(Function(x) x.GridViewId)
        [Property](Function(x) x.GridViewId).HasColumnName("GridViewID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        [Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        [Property](Function(x) x.UserId).HasColumnName("UserID").IsRequired().HasColumnType("int")
        [Property](Function(x) x.GridViewTypeId).HasColumnName("GridViewTypeID").IsRequired().HasColumnType("int")
        ' ViewData has no HasMaxLength, so the model sets no length limit on it, unlike the capped
        ' Name column.
        [Property](Function(x) x.ViewData).HasColumnName("ViewData").IsOptional().IsUnicode(False).HasColumnType("varchar")
    End Sub
End Class
End Namespace
