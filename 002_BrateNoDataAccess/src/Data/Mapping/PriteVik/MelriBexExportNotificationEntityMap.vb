Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The notices sent after an export ran: to whom, how many records, and whether it succeeded.
    ''' </summary>
    Public Class MelriBexExportNotificationEntityMap
        Inherits EntityTypeConfiguration(Of MelriBexExportNotificationEntity)

        ''' <summary>
        ''' Maps each notice to a MelriBexExportNotifications row. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("MelriBexExportNotifications")
            ' ID is generated by the database on insert and written back to Id after SaveChanges.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            Me.Property(Function(t) t.Recipient).HasColumnName("Recipient")
            ' RecordCount and Message map to columns of the same names. No length or SQL type is
            ' set for any column in this map.
            Me.Property(Function(t) t.RecordCount).HasColumnName("RecordCount")
            Me.Property(Function(t) t.Message).HasColumnName("Message")
            Me.Property(Function(t) t.StartDateTime).HasColumnName("StartDateTime")
            Me.Property(Function(t) t.EndDateTime).HasColumnName("EndDateTime")
            ' Success and RanFromScheduler are separate columns, so a run's outcome and how it was
            ' started are recorded independently.
            Me.Property(Function(t) t.Success).HasColumnName("Success")
            Me.Property(Function(t) t.RanFromScheduler).HasColumnName("RanFromScheduler")
        End Sub
    End Class
End Namespace
