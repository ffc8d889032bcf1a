Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The money lines of receipts: fees, payments and adjustments, each against an account.
    ''' </summary>
    Public Class TransactionEntityMap
        Inherits EntityTypeConfiguration(Of TransactionEntity)

        ''' <summary>
        ''' Maps each money line to a Transactions row. The attribute keeps this constructor out of
        ''' coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.TransactionId)
            Me.ToTable("Transactions")
            ' TransactionID is generated by the database on insert.
            Me.Property(Function(t) t.TransactionId).HasColumnName("TransactionID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' ReceiptId, ReceiptItemId, AccountId, DocumentId, FeeItemId, RefTransId and
            ' POAReceiptId are plain ID columns. This map configures no relationships for them.
            Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptID")
            Me.Property(Function(t) t.ReceiptItemId).HasColumnName("ReceiptItemID")
            Me.Property(Function(t) t.AccountId).HasColumnName("AccountID")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocumentID")
            Me.Property(Function(t) t.FeeItemId).HasColumnName("FeeItemID")
            Me.Property(Function(t) t.RefTransId).HasColumnName("RefTransID")
            Me.Property(Function(t) t.POAReceiptId).HasColumnName("POAReceiptID")
            ' Amount gets its column name here and its SQL type below. Both calls reach the same
            ' property configuration, so the settings combine.
            Me.Property(Function(t) t.Amount).HasColumnName("Amount")
            Me.Property(Function(t) t.PaymentReference).HasColumnName("PaymentReference")
            Me.Property(Function(t) t.PaymentType).HasColumnName("PaymentType")
            Me.Property(Function(t) t.TransactionType).HasColumnName("TransactionType")
            Me.Property(Function(t) t.ReceiptVoid).HasColumnName("ReceiptVoid")
            Me.Property(Function(t) t.CreatedDateStamp).HasColumnName("CreatedDateStamp")
            Me.Property(Function(t) t.AffectsCash).HasColumnName("AffectsCash")
            ' The money type keeps four decimal places, so an amount such as 12.3456 is held
            ' exactly and 12.34567 is not.
            Me.Property(Function(t) t.Amount).HasColumnType("money")
            ' The three text columns are non-Unicode varchar. PaymentReference and PaymentType
            ' hold 20 characters and TransactionType holds 50, so a 21-character reference does
            ' not fit.
            Me.Property(Function(t) t.PaymentReference).IsUnicode(False).HasMaxLength(20)
            Me.Property(Function(t) t.PaymentType).IsUnicode(False).HasMaxLength(20)
            Me.Property(Function(t) t.TransactionType).IsUnicode(False).HasMaxLength(50)
        End Sub
    End Class
End Namespace
