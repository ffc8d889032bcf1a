' Maps ReportDefinitionEntity to the ReportDefinitions table, keyed by ReportDefinitionId. Name is
' limited to 50 characters and Description to 1024.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities


Namespace Data.Mapping
    Public Class ReportDefinitionEntityMap
        Inherits EntityTypeConfiguration(Of ReportDefinitionEntity)

#Region " Constructors "

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ReportDefinitionId)

            Me.Property(Function(t) t.Name) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Description) _
                .HasMaxLength(1024)


            Me.ToTable("ReportDefinitions")
            ' The property is spelled ReportDefinitionId while the column is ReportDefinitionID,
            ' and the explicit name keeps the column's spelling.
            Me.Property(Function(t) t.ReportDefinitionId).HasColumnName("ReportDefinitionID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
            Me.Property(Function(t) t.ReportType).HasColumnName("ReportType")
            ' ReportType and LayoutData get no length or required setting, so their column shape
            ' follows conventions.
            Me.Property(Function(t) t.LayoutData).HasColumnName("LayoutData")
        End Sub

#End Region

    End Class
End Namespace
