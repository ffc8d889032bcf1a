' Maps EPackageImageEntity to the ePackageImages table with an explicit name, SQL type and
' nullability for each column. Each row ties an image to a package through ePackageID and to a
' position through DocumentSequence. Every column except packageAnnotationsLoaded is required.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps the EPackageImage Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class EPackageImageEntityMap : Inherits EntityTypeConfiguration(Of EPackageImageEntity)

        ''' <summary>
        ''' Uses the project's coverage-exclusion attribute with a reason value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.StraightFurwardMapping)>
        Public Sub New()

            ' Table Mapping
            Me.ToTable("ePackageImages")

            ' Primary Key
            Me.HasKey(Function(x) x.Id)

            ' Properties
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            Me.Property(Function(x) x.EPackageId) _
                .HasColumnName("ePackageID") _
                .IsRequired() _
                .HasColumnType("int")

            Me.Property(Function(x) x.DocumentSequence) _
                .HasColumnName("DocumentSequence") _
                .IsRequired() _
                .HasColumnType("int")

            ' ImageType is stored as a plain int.
            Me.Property(Function(x) x.ImageType) _
                .HasColumnName("ImageType") _
                .IsRequired() _
                .HasColumnType("int")

            ' The binary content is required, so a row cannot be saved without it.
            Me.Property(Function(x) x.Image) _
                .HasColumnName("Image") _
                .IsRequired() _
                .HasColumnType("varbinary")

            ' The only nullable column; its database name starts in lowercase.
            Me.Property(Function(x) x.PackageAnnotationsLoaded) _
                .HasColumnName("packageAnnotationsLoaded") _
                .IsOptional() _
                .HasColumnType("bit")

            ' Required non-Unicode text of at most 25 characters.
            Me.Property(Function(x) x.UserAddedPages) _
                .HasColumnName("UserAddedPages") _
                .IsRequired() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(25)

        End Sub

    End Class

End Namespace
