' Maps the additional document report entity onto its table and links each report to a required
' report definition through ReportDefinitionID.
Imports BrateNo.Common.Entities
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class AdditionalDocumentReportEntityMap
        Inherits EntityTypeConfiguration(Of AdditionalDocumentReportEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()
            'Primary Key
            HasKey(Function(t) t.AdditionalDocumentReportId)

            'Table and Column
            ToTable("AdditionalDocumentReports")

            ' No generated option is set, so Entity Framework's convention treats this single
            ' integer key as an identity column.
            [Property](Function(t) t.AdditionalDocumentReportId).HasColumnName("AdditionalDocumentReportId").IsRequired().HasColumnType("int")
            [Property](Function(t) t.ReportDefinitionID).HasColumnName("ReportDefinitionID").IsRequired().HasColumnType("int")
            [Property](Function(t) t.InstrumentId).HasColumnName("InstrumentId").IsRequired().HasColumnType("int")

            'Relationships
            HasRequired(Function(model) model.ReportDefinitionEntity) _
                .WithMany() _
                .HasForeignKey(Function(parent) parent.ReportDefinitionID)
        End Sub
    End Class
End Namespace
