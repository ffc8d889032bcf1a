' Maps MarriageStateEntity onto the MarriageStates table, keyed by MarriageStateID. Each row
' carries a required two-character state abbreviation.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class MarriageStateEntityMap
        Inherits EntityTypeConfiguration(Of MarriageStateEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.MarriageStateID)

            ' Properties
            Me.Property(Function(t) t.StateAbbreviation).IsRequired().IsFixedLength().HasMaxLength(2)

            ' Table & Column Mappings
            Me.ToTable("MarriageStates")
            Me.Property(Function(t) t.MarriageStateID).HasColumnName("MarriageStateID")
            Me.Property(Function(t) t.StateAbbreviation).HasColumnName("StateAbbreviation")
        End Sub

    End Class

End Namespace
