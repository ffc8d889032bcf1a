Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
''' <summary>
''' Maps rejection reasons tied to a single eRequest document.
''' </summary>
Public Class ERequestDocumentRejectionReasonsEntityMap
    Inherits EntityTypeConfiguration(Of ERequestDocumentRejectionReasonsEntity)
    
    ''' <summary>
    ''' Configuration is cumulative per property, so the Unicode, 500-character and required rules
    ''' set on Reason earlier still hold when its column name is set later, and the identity option
    ''' means inserts leave the key for the database to fill.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExcludeFromTypeAndParentTypes)>
    Public Sub New()
        ' Primary Key
        Me.HasKey(Function(t) t.ERequestDocumentRejectionReasonId)

        ' Properties
        Me.Property(Function(t) t.Reason).IsUnicode().HasMaxLength(500).IsRequired()

        ' Table & Column Mappings
        Me.ToTable("ERequestDocumentRejectionReasons")
        ' The database assigns the key on insert.
        Me.Property(Function(t) t.ERequestDocumentRejectionReasonId).HasColumnName("ERequestDocumentRejectionReasonId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' Column name matches the property, so a rename here must match the table, while the
        ' length limit stays as configured above.
        Me.Property(Function(t) t.Reason).HasColumnName("Reason")
        ' This column is the foreign key for the relationship below; HasRequired makes it
        ' non-nullable, so every reason needs an existing document.
        Me.Property(Function(t) t.ERequestDocumentId).HasColumnName("ERequestDocumentId")

        ' Relationships
        Me _
            .HasRequired(Function(model) model.ERequestDocument) _
            .WithMany _
            .HasForeignKey(Function(model) model.ERequestDocumentId)

    End Sub
End Class
End Namespace
