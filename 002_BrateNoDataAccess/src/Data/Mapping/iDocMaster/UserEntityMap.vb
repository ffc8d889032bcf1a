Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    ''' <summary>
    ''' The public-site users of an account.
    ''' </summary>
    Public Class UserEntityMap
        Inherits EntityTypeConfiguration(Of UserEntity)

        ''' <summary>
        ''' The constructor holds the whole mapping, and the attribute only keeps it out of code
        ''' coverage figures.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' Id is the primary key, so one context cannot track two Users entities with the same
            ' ID.
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("Users")
            ' With Identity, the database assigns ID on insert. EF sends no Id value and reads the
            ' generated one back after SaveChanges, so an Id set before saving is not stored.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.AccountId).HasColumnName("AccountID")
            Me.Property(Function(t) t.FirstName).HasColumnName("FirstName")
            Me.Property(Function(t) t.LastName).HasColumnName("LastName")
            Me.Property(Function(t) t.Email).HasColumnName("Email")
            Me.Property(Function(t) t.Password).HasColumnName("Password")
            Me.Property(Function(t) t.AuthToken).HasColumnName("AuthToken")
            Me.Property(Function(t) t.IsAdmin).HasColumnName("IsAdmin")
            Me.Property(Function(t) t.SiteAdmin).HasColumnName("SiteAdmin")
        End Sub
    End Class
End Namespace
