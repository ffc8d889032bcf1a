' Maps sync queue entries to the RecordSyncQueue table and leans more on Entity Framework
' conventions than the other maps. Most columns get no explicit SQL type, so their types and
' nullability follow the entity's property types. DataAnnotations.Schema is imported for the
' computed-column option.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class RecordSyncQueueEntityMap
    Inherits EntityTypeConfiguration(Of RecordSyncQueueEntity)

    <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New()
        ' Primary Key
        HasKey(Function(t) t.RecordSyncID)

        ' Table & Column Mappings
        ToTable("RecordSyncQueue")
        ' No generated option is set here, so if the key is an integer type, EF's convention for a
        ' single integer key makes it an identity column.
        Me.Property(Function(t) t.RecordSyncID).HasColumnName("RecordSyncID")
        Me.Property(Function(t) t.DocumentID).HasColumnName("DocumentID").IsRequired()
        Me.Property(Function(t) t.ImageID).HasColumnName("ImageID").IsOptional()
        Me.Property(Function(t) t.TypeID).HasColumnName("TypeID")
        Me.Property(Function(t) t.ActionID).HasColumnName("ActionID")
        Me.Property(Function(t) t.ProcessID).HasColumnName("ProcessID")
        ' DateTimeStamp is computed: EF never writes it on insert or update and reads the
        ' database's value back after each save, so setting it in code has no effect.
        Me.Property(Function(t) t.DateTimeStamp).HasColumnName("DateTimeStamp").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Computed)
        Me.Property(Function(t) t.DocumentNumber).HasColumnName("DocumentNumber").IsRequired().HasMaxLength(20).IsUnicode(False)
        Me.Property(Function(t) t.LastCheckedDate).HasColumnName("LastCheckedDate")
        ' With no length limit, ResponseMessage maps to varchar(max). Because it is required, an
        ' entry without a message needs an empty string rather than Nothing.
        Me.Property(Function(t) t.ResponseMessage).HasColumnName("ResponseMessage").IsRequired().IsUnicode(False)

        ' BatchId and BatchFromDate are the only columns here with explicit SQL types, and a
        ' datetime BatchFromDate cannot hold dates before 1753.
        Me.Property(Function(x) x.BatchId).HasColumnName("BatchId").IsRequired().HasColumnType("int")
        Me.Property(Function(x) x.BatchFromDate).HasColumnName("BatchFromDate").IsRequired().HasColumnType("datetime")

    End Sub
End Class
End Namespace
