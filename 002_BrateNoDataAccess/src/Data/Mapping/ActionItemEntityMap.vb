' Maps the action item entity onto the ActionItems table, where two of its properties are stored
' under different column names.
Imports BrateNo.Common.Entities
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class ActionItemEntityMap
        Inherits EntityTypeConfiguration(Of ActionItemEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()
            'Primary Key
            HasKey(Function(t) t.ActionItemId)

            'Properties
            [Property](Function(t) t.Title).IsRequired().HasMaxLength(250)

            'Table and Column
            ToTable("ActionItems")

            ' ActionItemId is stored in column ID and SortOrder in column Sort, so raw SQL against
            ' this table must use those column names.
            [Property](Function(t) t.ActionItemId).HasColumnName("ID")
            [Property](Function(t) t.Title).HasColumnName("Title")
            [Property](Function(t) t.Active).HasColumnName("Active")
            [Property](Function(t) t.SortOrder).HasColumnName("Sort")
            [Property](Function(t) t.Type).HasColumnName("Type")
        End Sub
    End Class
End Namespace
