Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The updates run for a customer: from and to which version, with what result.
    ''' </summary>
    Public Class CustomerUpdateLogEntityMap
        Inherits EntityTypeConfiguration(Of CustomerUpdateLogEntity)

        ''' <summary>
        ''' Maps each log entry to one CustomerUpdateLogs row. The attribute keeps this constructor
        ''' out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.RecordId)
            Me.ToTable("CustomerUpdateLogs")
            ' RecordID is assigned by the database on insert, so an entry has its key only after
            ' SaveChanges.
            Me.Property(Function(t) t.RecordId).HasColumnName("RecordID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            ' FromVersion and ToVersion map to plain columns of the same names, and nothing here
            ' ties them to version rows.
            Me.Property(Function(t) t.FromVersion).HasColumnName("FromVersion")
            Me.Property(Function(t) t.ToVersion).HasColumnName("ToVersion")
            Me.Property(Function(t) t.UpdateResult).HasColumnName("UpdateResult")
            Me.Property(Function(t) t.Details).HasColumnName("Details")
            Me.Property(Function(t) t.ErrorMessage).HasColumnName("ErrorMessage")
            ' Timestamp maps to an ordinary column named Timestamp. This map sets no concurrency
            ' token on it.
            Me.Property(Function(t) t.Timestamp).HasColumnName("Timestamp")
            Me.Property(Function(t) t.UpdatedBy).HasColumnName("UpdatedBy")
        End Sub
    End Class
End Namespace
