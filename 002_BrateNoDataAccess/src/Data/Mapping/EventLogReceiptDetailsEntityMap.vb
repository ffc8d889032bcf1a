Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    ''' <summary>
    ''' Each row holds an OldValue and a NewValue for one FieldID and ReceiptItemID under an
    ''' EntryID, and DetailID alone identifies the row.
    ''' </summary>
    Public Class EventLogReceiptDetailsEntityMap
        Inherits EntityTypeConfiguration(Of EventLogReceiptDetailsEntity)
        <ExcludeFromCodeCoverage>
        Public Sub New()
            ' No generated option is set, so convention decides: for an integer key on its own, EF
            ' treats DetailID as database-generated.
            Me.HasKey(Function(t) t.DetailID)
            ' Old and new values are each capped at 50 characters, and longer strings fail
            ' validation on save.
            Me.Property(Function(t) t.OldValue).HasMaxLength(50)
            Me.Property(Function(t) t.NewValue).HasMaxLength(50)

            ToTable("EventLogReceiptDetails")
            ' Only names are set, so column types and nullability come from the entity's property
            ' types by convention.
            Me.Property(Function(t) t.DetailID).HasColumnName("DetailID")
            ' EntryID, FieldID and ReceiptItemID are mapped only as plain columns; this map
            ' configures no relationships for them.
            Me.Property(Function(t) t.EntryID).HasColumnName("EntryID")
            Me.Property(Function(t) t.FieldID).HasColumnName("FieldID")
            Me.Property(Function(t) t.ReceiptItemID).HasColumnName("ReceiptItemID")
            Me.Property(Function(t) t.OldValue).HasColumnName("OldValue")
            Me.Property(Function(t) t.NewValue).HasColumnName("NewValue")
        End Sub
    End Class
End Namespace
