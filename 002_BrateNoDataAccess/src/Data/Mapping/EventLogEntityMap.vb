Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The event log: what happened to which item (document, receipt, ...), by whom and when.
    ''' </summary>
    Public Class EventLogEntityMap
        Inherits EntityTypeConfiguration(Of EventLogEntity)

        ''' <summary>
        ''' Maps log entries to the EventLog table with no relationships. ItemType, ItemID, UserID
        ''' and WorkflowTaskID are plain values, so EF neither checks nor loads what they name.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.EntryId)
            Me.ToTable("EventLog")
            ' EntryID is numbered by the database on insert and read back by EF after SaveChanges.
            ' A value set on a new entry before saving is not kept.
            Me.Property(Function(t) t.EntryId).HasColumnName("EntryID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.Title).HasColumnName("Title")
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            ' EventDateTime, DueDateTime and EntryDateTime are three separate columns. This map
            ' links none of them to another and fills none of them in.
            Me.Property(Function(t) t.EventDateTime).HasColumnName("EventDateTime")
            Me.Property(Function(t) t.Details).HasColumnName("Details")
            Me.Property(Function(t) t.ItemType).HasColumnName("ItemType")
            Me.Property(Function(t) t.ItemId).HasColumnName("ItemID")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
            Me.Property(Function(t) t.DueDateTime).HasColumnName("DueDateTime")
            Me.Property(Function(t) t.WorkflowTaskId).HasColumnName("WorkflowTaskID")
            Me.Property(Function(t) t.EntryDateTime).HasColumnName("EntryDateTime")
        End Sub
    End Class
End Namespace
