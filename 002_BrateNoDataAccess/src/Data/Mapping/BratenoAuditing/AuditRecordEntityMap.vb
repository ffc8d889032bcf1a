Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.BratenoAuditing

Namespace Data.Mapping.BratenoAuditing
    ''' <summary>
    ''' The audit trail: each changed field of a row, its old and new value, who changed it and when.
    ''' </summary>
    Public Class AuditRecordEntityMap
        Inherits EntityTypeConfiguration(Of AuditRecordEntity)

        ''' <summary>
        ''' Maps audit rows to AuditRecords with no relationships. The changed row is named only by
        ''' DatabaseName, TableName and PrimaryKey as plain values, so EF neither checks that the
        ''' row exists nor loads it.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.RecordId)
            Me.ToTable("AuditRecords")
            ' RecordID is numbered by the database on insert. Any value set on it before saving is
            ' replaced by the stored one.
            Me.Property(Function(t) t.RecordId).HasColumnName("RecordID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.TypeId).HasColumnName("TypeID")
            Me.Property(Function(t) t.DatabaseName).HasColumnName("DatabaseName")
            Me.Property(Function(t) t.TableName).HasColumnName("TableName")
            Me.Property(Function(t) t.PrimaryKey).HasColumnName("PrimaryKey")
            Me.Property(Function(t) t.FieldName).HasColumnName("FieldName")
            ' No length or Unicode facet is set on the value columns here, so EF's defaults for
            ' these properties apply.
            Me.Property(Function(t) t.OldValue).HasColumnName("OldValue")
            Me.Property(Function(t) t.NewValue).HasColumnName("NewValue")
            Me.Property(Function(t) t.IdentifyingField).HasColumnName("IdentifyingField")
            Me.Property(Function(t) t.UserName).HasColumnName("UserName")
            Me.Property(Function(t) t.UpdateDate).HasColumnName("UpdateDate")
        End Sub
    End Class
End Namespace
