Imports BrateNo.Common.Core.Attributes
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps RoleEntity to the Roles table, with a database-generated key and two optional varchar
    ''' columns.
    ''' </summary>
    Public Class RoleEntityMap
        Inherits EntityTypeConfiguration(Of RoleEntity)

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TriggerStatement)>
        Public Sub New()
            ToTable("Roles")

            HasKey(Function(x) x.RoleId)

            ' The property is RoleId and the column is RoleID. The database assigns the value on
            ' insert.
            Me.Property(Function(x) x.RoleId).HasColumnName("RoleID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' RoleName allows at most 20 non-Unicode characters and may be null, unlike
            ' Description's 125.
            Me.Property(Function(x) x.RoleName).HasColumnName("RoleName").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            ' As a non-Unicode varchar, Description may not keep characters that fall outside the
            ' database's code page.
            Me.Property(Function(x) x.Description).HasColumnName("Description").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(125)

        End Sub

    End Class

End Namespace
