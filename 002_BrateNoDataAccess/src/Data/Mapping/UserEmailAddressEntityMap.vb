Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The e-mail addresses a user has sent to, with when each was last used.
    ''' </summary>
    Public Class UserEmailAddressEntityMap
        Inherits EntityTypeConfiguration(Of UserEmailAddressEntity)

        ''' <summary>
        ''' Maps each user and address pair to a UserEmailAddresses row. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' The key is the pair, so one user cannot have the same address twice, while different
            ' users may share an address.
            Me.HasKey(Function(t) New With {t.UserID, t.EmailAddress})
            Me.ToTable("UserEmailAddresses")
            Me.Property(Function(t) t.UserID).HasColumnName("UserID")
            Me.Property(Function(t) t.EmailAddress).HasColumnName("EmailAddress")
            Me.Property(Function(t) t.LastUsedDateTime).HasColumnName("LastUsedDateTime")
            ' UserID is part of the key and is not generated, so it must be set before insert.
            ' EmailAddress allows up to 100 characters.
            Me.Property(Function(t) t.UserID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.EmailAddress).HasMaxLength(100)
        End Sub
    End Class
End Namespace
