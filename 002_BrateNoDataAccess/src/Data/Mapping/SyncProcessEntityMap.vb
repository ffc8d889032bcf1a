' Maps SyncProcessEntity to the SyncProcesses lookup table with a caller-assigned integer key and
' a required name of at most 50 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Xml.Serialization
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class SyncProcessEntityMap
        Inherits EntityTypeConfiguration(Of SyncProcessEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.ProcessID)
            ' Because ProcessID is not database-generated, an insert keeps whatever value the
            ' entity holds, including 0 if it was never set.
            Me.Property(Function(t) t.ProcessID).IsRequired().HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(50)

            ToTable("SyncProcesses")
            Me.Property(Function(t) t.ProcessID).HasColumnName("ProcessID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
        End Sub

    End Class

End Namespace
