' Configures Entity Framework code-first mapping of DepartmentInstrumentEntity onto the
' DeptInstruments table, keyed on DepartmentInstrumentId. All settings are made in the
' constructor, and they take effect only where an instance is added to a model's configurations.
Imports BrateNo.Common.Entities
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    <ExcludeFromCodeCoverage>
    Public Class DepartmentInstrumentEntityMap
        Inherits EntityTypeConfiguration(Of DepartmentInstrumentEntity)

        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.DepartmentInstrumentId)

            ' Table & Column Mappings
            Me.ToTable("DeptInstruments")
            ' Only column names are set here, so nullability, SQL types and lengths come from EF
            ' conventions for each property's CLR type.
            Me.Property(Function(t) t.DepartmentInstrumentId).HasColumnName("DeptInstrumentID")
            Me.Property(Function(t) t.DepartmentId).HasColumnName("DeptID")
            Me.Property(Function(t) t.InstrumentID).HasColumnName("InstrumentID")
            Me.Property(Function(t) t.FeeStructureID).HasColumnName("FeeStructureID")

        End Sub

    End Class
End Namespace
