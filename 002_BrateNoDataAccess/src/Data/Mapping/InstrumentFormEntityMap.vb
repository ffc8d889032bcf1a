' Maps the instrument form entity onto the InstrumentForms table, using a two-column composite key
' instead of a single identifier.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class InstrumentFormEntityMap
        Inherits EntityTypeConfiguration(Of InstrumentFormEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Composite Key
            Me.HasKey(Function(t) New With {t.InstrumentId, t.ReportDefinitionId})

            ' Table & Column Mappings
            Me.ToTable("InstrumentForms")
            ' The anonymous-type key above pairs both of these columns. One InstrumentId may
            ' appear on several rows as long as each ReportDefinitionId differs.
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentID")
            Me.Property(Function(t) t.ReportDefinitionId).HasColumnName("ReportDefinitionID")
        End Sub

    End Class
End Namespace
