Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    ''' <summary>
    ''' Rows are keyed by the GroupID and CustomerID pair, so one pair can occur only once while
    ''' either ID repeats across rows; Find takes the key values in the anonymous type's order,
    ''' GroupID first.
    ''' </summary>
    Public Class CustomerGroupEntityMap
        Inherits EntityTypeConfiguration(Of CustomerGroupEntity)
        <ExcludeFromCodeCoverage>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) New With {t.GroupID, t.CustomerID})

            ' Properties
            Me.Property(Function(t) t.GroupID) _
                .HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.None)

            ' With None for both key parts, the code must set GroupID and CustomerID before
            ' saving, because the database generates neither.
            Me.Property(Function(t) t.CustomerID) _
                .HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.None)

            ' Table & Column Mappings
            Me.ToTable("CustomerGroups")
            Me.Property(Function(t) t.GroupID).HasColumnName("GroupID")
            Me.Property(Function(t) t.CustomerID).HasColumnName("CustomerID")
        End Sub
    End Class
End Namespace
