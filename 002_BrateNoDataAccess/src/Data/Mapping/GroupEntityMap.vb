' Maps the group entity onto the Groups table with GroupID as the key, setting column names and
' string length limits.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class GroupEntityMap
        Inherits EntityTypeConfiguration(Of GroupEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.GroupID)

            ' Properties
            Me.Property(Function(t) t.Name).HasMaxLength(150)
            ' Name allows 150 characters and Description 250. These limits shape the generated
            ' columns and are checked when values are saved.
            Me.Property(Function(t) t.Description).HasMaxLength(250)


            ' Table & Column Mappings
            Me.ToTable("Groups")
            Me.Property(Function(t) t.GroupID).HasColumnName("GroupID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Description).HasColumnName("Description")

        End Sub

    End Class
End Namespace
