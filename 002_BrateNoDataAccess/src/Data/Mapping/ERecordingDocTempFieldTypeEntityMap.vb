Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The kinds of temporary field an e-recorded document carries until it is indexed.
    ''' </summary>
    Public Class ERecordingDocTempFieldTypeEntityMap
        Inherits EntityTypeConfiguration(Of ERecordingDocTempFieldTypeEntity)

        ''' <summary>
        ''' Maps the temporary field types to ERecordingDocTempFieldTypes, with a database-numbered
        ''' key and a FieldName column. No length or Unicode facet is set, so EF's defaults apply,
        ''' and no relationship is configured from this side.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.ERecordingDocTempFieldID)
            Me.ToTable("ERecordingDocTempFieldTypes")
            Me.Property(Function(t) t.ERecordingDocTempFieldID).HasColumnName("ERecordingDocTempFieldID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.FieldName).HasColumnName("FieldName")
        End Sub
    End Class
End Namespace
