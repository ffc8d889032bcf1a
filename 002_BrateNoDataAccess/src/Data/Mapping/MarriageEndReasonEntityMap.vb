' Maps the marriage end reason entity onto the MarriageEndReasons table, keyed by ReasonID, with
' Reason limited to 50 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class MarriageEndReasonEntityMap
        Inherits EntityTypeConfiguration(Of MarriageEndReasonEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.ReasonID)

            ' Only Reason has a length limit. Active and ExportValue take their column types by
            ' convention from the entity's property types.
            Me.Property(Function(t) t.Reason).HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("MarriageEndReasons")
            Me.Property(Function(t) t.ReasonID).HasColumnName("ReasonID")
            Me.Property(Function(t) t.Reason).HasColumnName("Reason")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            Me.Property(Function(t) t.ExportValue).HasColumnName("ExportValue")
        End Sub

    End Class
End Namespace
