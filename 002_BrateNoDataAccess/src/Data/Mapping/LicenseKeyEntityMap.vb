' Maps license key rows to the LicenseKeys table, limiting Key to 120 characters and ModuleKey,
' stored in column Module, to 2.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class LicenseKeyEntityMap
        Inherits EntityTypeConfiguration(Of LicenseKeyEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.KeyId)
            Me.Property(Function(t) t.Key).HasMaxLength(120)
            Me.Property(Function(t) t.ModuleKey).HasMaxLength(2)

            ToTable("LicenseKeys")
            Me.Property(Function(t) t.KeyId).HasColumnName("KeyID")
            ' Key is a reserved word in SQL, so this column relies on EF quoting identifiers in
            ' the SQL it generates.
            Me.Property(Function(t) t.Key).HasColumnName("Key")
            Me.Property(Function(t) t.ModuleKey).HasColumnName("Module")
        End Sub
    End Class

End Namespace
