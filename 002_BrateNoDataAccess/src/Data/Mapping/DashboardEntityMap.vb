Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Runtime.CompilerServices
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' Each column gets an explicit SQL type, so text is stored as non-Unicode varchar rather than
    ''' the nvarchar that EF chooses for strings by default.
    ''' </summary>
    Public Class DashboardEntityMap
        Inherits EntityTypeConfiguration(Of DashboardEntity)
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NullParameter)>
        Public Sub New()
            ' Id is the sole key, and the next lines make it a database-generated bigint.
            HasKey(Function(x) x.Id)

            ToTable("Dashboards")
            ' Because of Identity, the Id set before an insert is ignored, and the database's
            ' value is copied back into the entity after saving.
            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Name is required, and non-Unicode text is limited to 50 characters, so a null or
            ' 51-character name fails validation on save.
            Me.Property(Function(x) x.Name).HasColumnName("Name").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' IsOptional makes UserID nullable, so a dashboard can be stored with no user.
            Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsOptional.HasColumnType("int")
            ' The property is IsShared but the column is Shared.
            Me.Property(Function(x) x.IsShared).HasColumnName("Shared").IsRequired.HasColumnType("bit")
            ' Required varchar with no max length set. Null is rejected; empty text is not.
            Me.Property(Function(x) x.DashboardConfig).HasColumnName("DashboardConfig").IsRequired.IsUnicode(False).HasColumnType("varchar")
        End Sub

    End Class

End Namespace
