' Maps the e-request entity to the eRequests table, covering a request's number, customer,
' submission date, shipping, payment confirmation and raw XML. Facets come first, then explicit
' column names, then the two links: a required status and an optional receipt.
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class ERequestEntityMap
        Inherits EntityTypeConfiguration(Of ERequestEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t) t.ERequestID)

            ' Properties
            Me.Property(Function(t) t.ERequestID).IsRequired()
            Me.Property(Function(t) t.RequestNumber).IsRequired()
            ' Customer is varchar(50) NOT NULL, so a 51-character name does not fit.
            Me.Property(Function(t) t.Customer).IsRequired().HasMaxLength(50).IsUnicode(False)
            Me.Property(Function(t) t.SubmittedDate).IsRequired()
            Me.Property(Function(t) t.StatusId).IsRequired()
            Me.Property(Function(t) t.ShippingDescription).IsRequired().HasMaxLength(250).IsUnicode(False)
            Me.Property(Function(t) t.ShippingAmount).IsRequired()
            ' OriginalXML is required and unbounded, so it maps to varchar(max) on SQL Server and
            ' can hold the full submitted text.
            Me.Property(Function(t) t.OriginalXML).IsRequired().IsUnicode(False)
            ' The payment confirmation number is required and capped at 100 non-Unicode
            ' characters.
            Me.Property(Function(t) t.PaymentConfirmationNumber).IsRequired().IsUnicode(False).HasMaxLength(100)


            ' Table & column mapping
            Me.ToTable("eRequests")
            ' The database assigns ERequestID on insert, and EF reads it back after saving.
            Me.Property(Function(t) t.ERequestID).HasColumnName("ERequestID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.RequestNumber).HasColumnName("RequestNumber")
            Me.Property(Function(t) t.Customer).HasColumnName("Customer")
            Me.Property(Function(t) t.SubmittedDate).HasColumnName("SubmittedDate")
            ' DateProcessed and ReceiptId have no facets, so their nullability comes only from
            ' their CLR types and, for ReceiptId, the optional relationship.
            Me.Property(Function(t) t.DateProcessed).HasColumnName("DateProcessed")
            Me.Property(Function(t) t.StatusId).HasColumnName("StatusId")
            Me.Property(Function(t) t.ShippingDescription).HasColumnName("ShippingDescription")
            Me.Property(Function(t) t.ShippingAmount).HasColumnName("ShippingAmount")
            Me.Property(Function(t) t.OriginalXML).HasColumnName("OriginalXML")
            Me.Property(Function(t) t.PaymentConfirmationNumber).HasColumnName("PaymentConfirmationNumber")
            Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptId")

            ' Relationships
            Me.HasRequired(Function(model) model.ERequestStatusEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.StatusId)
            ' A request may have no receipt, so ReceiptId can be null.
            Me.HasOptional(Function(model) model.ReceiptEntity) _
                .WithMany() _
                .HasForeignKey(Function(model) model.ReceiptId)


        End Sub

    End Class

End Namespace
