' Maps rejection reasons to table ERequestRejectionReasons, with a database-generated key and one
' Unicode text column.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class ERequestRejectionReasonsEntityMap
    Inherits EntityTypeConfiguration(Of ERequestRejectionReasonsEntity)

    ''' <summary>
    ''' Uses the project's own ExcludeFromCodeCoverage attribute, which takes a reason value, not
    ''' the System.Diagnostics one.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExcludeFromTypeAndParentTypes)>
    Public Sub New()
        ' Primary Key
        Me.HasKey(Function(t) t.ERequestRejectionReasonId)

        ' Properties
        Me.Property(Function(t) t.Reason).IsUnicode().HasMaxLength(500).IsRequired()

        ' Table & Column Mappings
        Me.ToTable("ERequestRejectionReasons")
        Me.Property(Function(t) t.ERequestRejectionReasonId).HasColumnName("ERequestRejectionReasonId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' Reason is Unicode (nvarchar) and holds up to 500 characters, unlike the varchar text
        ' columns in the other maps.
        Me.Property(Function(t) t.Reason).HasColumnName("Reason")

    End Sub
End Class
End Namespace
