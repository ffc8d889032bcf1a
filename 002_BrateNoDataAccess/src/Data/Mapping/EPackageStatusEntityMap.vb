' Maps EPackageStatusEntity to the ePackageStatus table, which holds identity ids with optional
' status text.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps the EPackageStatus Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class EPackageStatusEntityMap : Inherits EntityTypeConfiguration(Of EPackageStatusEntity)

        ''' <summary>
        ''' Coverage exclusion with the project's reason value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.StraightFurwardMapping)>
        Public Sub New()

            ' Table Mapping
            Me.ToTable("ePackageStatus")

            ' Primary Key
            Me.HasKey(Function(x) x.StatusId)

            ' Properties
            Me.Property(Function(x) x.StatusId) _
                .HasColumnName("StatusID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            ' Status text may be null and is non-Unicode varchar of up to 150 characters; a longer
            ' value does not fit the column.
            Me.Property(Function(x) x.Status) _
                .HasColumnName("Status") _
                .IsOptional() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(150)

        End Sub

    End Class

End Namespace
