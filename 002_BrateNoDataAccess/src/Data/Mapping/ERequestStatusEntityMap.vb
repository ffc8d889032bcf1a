' Maps request statuses to table eRequestStatuses, with a key the application assigns and a
' non-Unicode name of at most 50 characters.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class ERequestStatusEntityMap
    Inherits EntityTypeConfiguration(Of ERequestStatusEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.ERequestStatusId)

        ' Properties
        Me.Property(Function(t) t.ERequestStatusId).IsRequired()
        Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(50).IsUnicode(False)

        ' Table & Column Mappings
        Me.ToTable("eRequestStatuses")
        ' None means status ids are not generated, so each status row is inserted with the id the
        ' code supplies.
        Me.Property(Function(t) t.ERequestStatusId).HasColumnName("ERequestStatusId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        Me.Property(Function(t) t.Name).HasColumnName("Name")

    End Sub
End Class
End Namespace
