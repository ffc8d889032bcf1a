' Tells Entity Framework how the sync queue entity is stored: its key, table name, column names
' and SQL types, which columns the database fills in itself, and three required links to lookup
' entities. The settings take effect once an instance of this class is registered with the model
' builder and the model is built.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class HistoricalIndexRecordSyncQueueEntityMap
        Inherits EntityTypeConfiguration(Of HistoricalIndexRecordSyncQueueEntity)

        ''' <summary>
        ''' Coverage tools leave this constructor out of their figures.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.RecordSyncID)
            ToTable("HistoricalIndexRecordSyncQueue ")

            ' RecordSyncID is an identity column. On insert, EF sends no value for it and copies
            ' the generated key back into the entity after SaveChanges.
            Me.Property(Function(t) t.RecordSyncID).HasColumnName("RecordSyncID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity).HasColumnType("int")
            Me.Property(Function(t) t.HistoricalIndexListingID).HasColumnName("HistoricalIndexListingID").IsRequired().HasColumnType("int")
            ' The image ID may be NULL, so a queue row can exist without an image.
            Me.Property(Function(t) t.HistoricalIndexImageID).HasColumnName("HistoricalIndexImageID").IsOptional().HasColumnType("int")
            Me.Property(Function(t) t.TypeID).HasColumnName("TypeID").IsRequired().HasColumnType("int")
            Me.Property(Function(t) t.ActionID).HasColumnName("ActionID").IsRequired().HasColumnType("int")
            Me.Property(Function(t) t.ProcessID).HasColumnName("ProcessID").IsRequired().HasColumnType("int")
            ' DateTimeStamp is computed by the database. EF leaves it out of every insert and
            ' update and reads the stored value back after saving, so a value set in code never
            ' reaches the row.
            Me.Property(Function(t) t.DateTimeStamp).HasColumnName("DateTimeStamp").IsRequired().HasColumnType("datetime").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Computed)
            ' With neither IsRequired nor IsOptional, the nullability of LastCheckedDate follows
            ' EF's convention for its CLR type.
            Me.Property(Function(t) t.LastCheckedDate).HasColumnName("LastCheckedDate").HasColumnType("datetime")
            ' ResponseMessage is required non-Unicode text with no length limit set here, so
            ' Nothing is not accepted.
            Me.Property(Function(t) t.ResponseMessage).HasColumnName("ResponseMessage").IsRequired().IsUnicode(False).HasColumnType("varchar")
            Me.Property(Function(t) t.BatchId).HasColumnName("BatchId").IsRequired().HasColumnType("int")
            Me.Property(Function(t) t.BatchFromDate).HasColumnName("BatchFromDate").IsRequired().HasColumnType("datetime")


            ' Each of these maps a required many-to-one link to a lookup entity through the named
            ' integer foreign key. WithMany has no argument, so the lookup side has no collection
            ' back to the queue rows.
            HasRequired(Function(model) model.SyncAction).WithMany().HasForeignKey(Function(model) model.ActionID)
            HasRequired(Function(model) model.SyncItemType).WithMany().HasForeignKey(Function(model) model.TypeID)
            HasRequired(Function(model) model.SyncProcess).WithMany().HasForeignKey(Function(model) model.ProcessID)


        End Sub
    End Class
End Namespace
