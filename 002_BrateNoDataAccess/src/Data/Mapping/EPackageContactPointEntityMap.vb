Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' How the submitter of an e-recording package is reached (type and value).
    ''' </summary>
    Public Class EPackageContactPointEntityMap
        Inherits EntityTypeConfiguration(Of EPackageContactPointEntity)

        ''' <summary>
        ''' Maps contact points to ePackageContactPoints. Each row belongs to one package through
        ''' ePackageID, and WithMany() below configures no collection of them on the package.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.EPackageContactPointId)
            Me.ToTable("ePackageContactPoints")
            Me.Property(Function(t) t.EPackageContactPointId).HasColumnName("EPackageContactPointId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.EPackageID).HasColumnName("ePackageID")
            Me.Property(Function(t) t.ContactType).HasColumnName("ContactType")
            Me.Property(Function(t) t.ContactValue).HasColumnName("ContactValue")
            ' Both contact columns are required and, with no IsUnicode call, stay Unicode. A null
            ' value, a type over 25 characters or a value over 50 fails EF's save-time validation
            ' when that is enabled.
            Me.Property(Function(t) t.ContactType).IsRequired().HasMaxLength(25)
            Me.Property(Function(t) t.ContactValue).IsRequired().HasMaxLength(50)
            ' HasRequired makes the foreign key mandatory. The property is spelled EPackageID
            ' while the column is ePackageID.
            Me.HasRequired(Function(t) t.EPackageEntity).WithMany().HasForeignKey(Function(t) t.EPackageID)
        End Sub
    End Class
End Namespace
