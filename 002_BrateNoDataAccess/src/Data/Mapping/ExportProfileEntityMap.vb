' Maps the export profile entity onto the ExportProfiles table with ProfileID as the key. Six
' string properties get length limits, and every property gets an explicit column name. All setup
' is in the constructor, which Entity Framework uses when the map is registered with a model
' builder.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class ExportProfileEntityMap
        Inherits EntityTypeConfiguration(Of ExportProfileEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.ProfileID)

            ' Properties
            Me.Property(Function(t) t.Name).HasMaxLength(50)
            ' The two filter lists get 255 characters, five times the 50 allowed for Name,
            ' Workstation, Username and Password.
            Me.Property(Function(t) t.DeptFilterList).HasMaxLength(255)
            Me.Property(Function(t) t.Workstation).HasMaxLength(50)
            Me.Property(Function(t) t.ClassFilterList).HasMaxLength(255)
            Me.Property(Function(t) t.Username).HasMaxLength(50)
            Me.Property(Function(t) t.Password).HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("ExportProfiles")
            ' Each column name here equals its property name. These calls only make the mapping
            ' explicit, and they keep the column fixed if a property is later renamed.
            Me.Property(Function(t) t.ProfileID).HasColumnName("ProfileID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.LastExport).HasColumnName("LastExport")
            Me.Property(Function(t) t.DeptFilterList).HasColumnName("DeptFilterList")
            Me.Property(Function(t) t.ControlState).HasColumnName("ControlState")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
            Me.Property(Function(t) t.ClassFilterList).HasColumnName("ClassFilterList")
            Me.Property(Function(t) t.Username).HasColumnName("Username")
            Me.Property(Function(t) t.Password).HasColumnName("Password")
        End Sub

    End Class
End Namespace
