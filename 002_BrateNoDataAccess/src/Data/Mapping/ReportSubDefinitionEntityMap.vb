' Maps ReportSubDefinitionEntity to the ReportSubDefinitions table, keyed by
' ReportSubDefinitionID, and limits Name to 50 characters.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities


Namespace Data.Mapping
    Public Class ReportSubDefinitionEntityMap
        Inherits EntityTypeConfiguration(Of ReportSubDefinitionEntity)

#Region " Constructors "

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ReportSubDefinitionID)

            Me.Property(Function(t) t.Name) _
                .HasMaxLength(50)

            Me.ToTable("ReportSubDefinitions")
            Me.Property(Function(t) t.ReportSubDefinitionID).HasColumnName("ReportSubDefinitionID")
            ' ReportDefinitionID is stored as a plain column. This map sets up no relationship to
            ' ReportDefinitionEntity.
            Me.Property(Function(t) t.ReportDefinitionID).HasColumnName("ReportDefinitionID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            ' LayoutData gets no length limit in this map.
            Me.Property(Function(t) t.LayoutData).HasColumnName("LayoutData")
        End Sub

#End Region

    End Class
End Namespace
