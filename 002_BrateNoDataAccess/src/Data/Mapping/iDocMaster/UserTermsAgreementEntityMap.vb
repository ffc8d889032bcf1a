Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    ''' <summary>
    ''' When and from where a public-site user agreed to the site terms.
    ''' </summary>
    Public Class UserTermsAgreementEntityMap
        Inherits EntityTypeConfiguration(Of UserTermsAgreementEntity)

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            ' Each agreement is its own row with a generated key, so the mapping allows one user
            ' to have several rows, for example one per SiteTermsID.
            Me.ToTable("UserTermsAgreements")
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.SiteTermsId).HasColumnName("SiteTermsID")
            Me.Property(Function(t) t.AgreedOn).HasColumnName("AgreedOn")
            ' The column name is given explicitly, so renaming the IpAddress property does not
            ' change the "IPAddress" column it maps to.
            Me.Property(Function(t) t.IpAddress).HasColumnName("IPAddress")
        End Sub
    End Class
End Namespace
