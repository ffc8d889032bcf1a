' Maps RoleEntity onto the Roles table with a database-generated RoleID. Its int type matches the
' RoleID columns in RoleKeys and Users.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class RoleEntityMap
        Inherits EntityTypeConfiguration(Of RoleEntity)

        Public Sub New()
            Me.ToTable("Roles")
            Me.HasKey(Of Integer)(Function(x) x.RoleId)
            Me.Property(Function(x) x.RoleId).HasColumnName("RoleID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Both text columns are optional, so a role row can exist without a name. A RoleName
            ' longer than 20 characters fails EF validation.
            Me.Property(Function(x) x.RoleName).HasColumnName("RoleName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            Me.Property(Function(x) x.Description).HasColumnName("Description").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(125)
        End Sub
    End Class
End Namespace
