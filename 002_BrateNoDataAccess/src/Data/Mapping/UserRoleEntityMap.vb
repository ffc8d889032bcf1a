Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The roles a user holds.
    ''' </summary>
    Public Class UserRoleEntityMap
        Inherits EntityTypeConfiguration(Of UserRoleEntity)

        ''' <summary>
        ''' Maps each user-to-role link to a UserRoles row. The attribute keeps this constructor out
        ''' of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.UserRoleId)
            Me.ToTable("UserRoles")
            ' The link has its own generated key, and UserId and RoleId are plain columns with no
            ' relationship configured here.
            Me.Property(Function(t) t.UserRoleId).HasColumnName("UserRoleID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.RoleId).HasColumnName("RoleID")
        End Sub
    End Class
End Namespace
