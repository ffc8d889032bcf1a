' Maps PaymentTypeEntity onto the PaymentTypes table, keyed by PaymentTypeID. Three string columns
' have length limits. Most columns share their property's name, but two flag properties are stored
' under shorter column names.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class PaymentTypeEntityMap
        Inherits EntityTypeConfiguration(Of PaymentTypeEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.PaymentTypeID)

            ' Properties
            Me.Property(Function(t) t.Name).HasMaxLength(25)

            ' Reference and Name share the 25-character limit, while AccountNumber below allows
            ' 20.
            Me.Property(Function(t) t.Reference).HasMaxLength(25)

            Me.Property(Function(t) t.AccountNumber).HasMaxLength(20)

            ' Table & Column Mappings
            Me.ToTable("PaymentTypes")
            Me.Property(Function(t) t.PaymentTypeID).HasColumnName("PaymentTypeID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Reference).HasColumnName("Reference")
            Me.Property(Function(t) t.OnAccount).HasColumnName("OnAccount")
            ' ReferenceRequired is stored in RefRequired, and IsRefund further down is stored in
            ' Refund. Raw SQL against this table must use the column names, not the property
            ' names.
            Me.Property(Function(t) t.ReferenceRequired).HasColumnName("RefRequired")
            Me.Property(Function(t) t.ChargeDefault).HasColumnName("ChargeDefault")
            Me.Property(Function(t) t.NonChargeDefault).HasColumnName("NonChargeDefault")
            Me.Property(Function(t) t.IsRefund).HasColumnName("Refund")
            Me.Property(Function(t) t.DefaultRefund).HasColumnName("DefaultRefund")
            Me.Property(Function(t) t.NegativeRevenue).HasColumnName("NegativeRevenue")
            Me.Property(Function(t) t.AccountNumber).HasColumnName("AccountNumber")
        End Sub

    End Class

End Namespace
