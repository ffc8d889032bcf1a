Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    ''' <summary>
    ''' The counties a public-site user may use, and whether as administrator.
    ''' </summary>
    Public Class UserRightEntityMap
        Inherits EntityTypeConfiguration(Of UserRightEntity)

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' The key is Id alone, not the UserID and CountyID pair, so this mapping by itself
            ' does not stop two rows from granting the same county to one user.
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("UserRights")
            ' As in UserEntityMap, the database generates ID on insert and EF reads it back after
            ' saving.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.CountyId).HasColumnName("CountyID")
            Me.Property(Function(t) t.Admin).HasColumnName("Admin")
        End Sub
    End Class
End Namespace
