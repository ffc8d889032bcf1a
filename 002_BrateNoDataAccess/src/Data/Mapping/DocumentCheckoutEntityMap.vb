' Tells Entity Framework how the document checkout entity is stored: in table DocumentCheckout,
' keyed by CheckoutID, with two string length limits and explicit column names. All setup runs in
' the constructor. It takes effect only once the map is added to a model builder's configurations.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class DocumentCheckoutEntityMap
        Inherits EntityTypeConfiguration(Of DocumentCheckoutEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.CheckoutID)
            Me.Property(Function(t) t.ApplicationId).HasMaxLength(36)
            Me.Property(Function(t) t.Workstation).HasMaxLength(200)
            ' Table & Column Mappings
            Me.ToTable("DocumentCheckout")
            Me.Property(Function(t) t.CheckoutID).HasColumnName("CheckoutID")
            ' The property name differs from its column here, so DocumentID reads and writes
            ' DocID. Likewise, ExpiresOn maps to Expires two lines below.
            Me.Property(Function(t) t.DocumentID).HasColumnName("DocID")
            Me.Property(Function(t) t.UserID).HasColumnName("UserID")
            Me.Property(Function(t) t.ExpiresOn).HasColumnName("Expires")
            Me.Property(Function(t) t.CheckedIn).HasColumnName("CheckedIn")
            Me.Property(Function(t) t.ApplicationId).HasColumnName("ApplicationID")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")

        End Sub

    End Class
End Namespace
