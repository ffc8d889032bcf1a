' Maps option rows to the Options table. Each row holds a key and a value along with department,
' user and workstation columns, and the key and workstation are limited to 50 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class OptionEntityMap
        Inherits EntityTypeConfiguration(Of OptionEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.OptionId)
            Me.Property(Function(t) t.Workstation).HasMaxLength(50)
            Me.Property(Function(t) t.OptionKey).HasMaxLength(50)

            ToTable("Options")
            Me.Property(Function(t) t.OptionId).HasColumnName("OptionID")
            ' DepartmentId is stored in the abbreviated column DeptID.
            Me.Property(Function(t) t.DepartmentId).HasColumnName("DeptID")
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
            Me.Property(Function(t) t.OptionKey).HasColumnName("OptionKey")
            ' Unlike OptionKey, OptionValue has no length limit set here.
            Me.Property(Function(t) t.OptionValue).HasColumnName("OptionValue")
        End Sub
    End Class

End Namespace
