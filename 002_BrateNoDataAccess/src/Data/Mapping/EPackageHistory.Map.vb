' Tells Entity Framework how EPackageHistoryEntity is stored in the ePackageHistory table. The
' constructor sets ID as the key, caps Details at 255 and Workstation at 50 characters, and names
' each column, leaving types and nullability to Entity Framework conventions.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping

Public Class EPackageHistoryEntityMap
    Inherits EntityTypeConfiguration(Of EPackageHistoryEntity)

    <ExcludeFromCodeCoverage>
    Public Sub New()
        ' Primary Key
        Me.HasKey(Function(t) t.ID)

        ' Properties
        Me.Property(Function(t) t.Details).HasMaxLength(255)
        Me.Property(Function(t) t.Workstation).HasMaxLength(50)

        ' Table & Column Mappings
        Me.ToTable("ePackageHistory")
        ' Each column name equals its property name, so these calls matter only once a property is
        ' renamed.
        Me.Property(Function(t) t.ID).HasColumnName("ID")
        Me.Property(Function(t) t.ePackageID).HasColumnName("ePackageID")
        Me.Property(Function(t) t.StatusID).HasColumnName("StatusID")
        Me.Property(Function(t) t.DateTime).HasColumnName("DateTime")
        Me.Property(Function(t) t.UserID).HasColumnName("UserID")
        Me.Property(Function(t) t.Title).HasColumnName("Title")
        Me.Property(Function(t) t.Details).HasColumnName("Details")
        Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
    End Sub
End Class

End Namespace
