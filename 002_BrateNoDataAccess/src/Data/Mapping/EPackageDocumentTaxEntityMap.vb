' Maps EPackageDocumentTaxEntity to the ePackageDocumentTaxes table, spelling out each column's
' name, SQL type and nullability. Apart from the identity key, every column is optional, so a row
' can carry a package reference, a document reference and amounts with any of them left empty.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps the EPackageDocumentTax Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class EPackageDocumentTaxEntityMap : Inherits EntityTypeConfiguration(Of EPackageDocumentTaxEntity)

        ''' <summary>
        ''' The coverage exclusion uses the project's own attribute, which takes a reason value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.StraightFurwardMapping)>
        Public Sub New()

            ' Table Mapping
            Me.ToTable("ePackageDocumentTaxes")

            ' Primary Key
            Me.HasKey(Function(x) x.Id)

            ' Properties
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            ' Holds the package id as a plain nullable int; no relationship to ePackage is
            ' configured here.
            Me.Property(Function(x) x.EPackageId) _
                .HasColumnName("ePackageID") _
                .IsOptional() _
                .HasColumnType("int")

            Me.Property(Function(x) x.DocSequence) _
                .HasColumnName("DocSequence") _
                .IsOptional() _
                .HasColumnType("int")

            ' The property name DocumentID differs from the column DocID, so this mapping is what
            ' lets EF find the column.
            Me.Property(Function(x) x.DocumentID) _
                .HasColumnName("DocID") _
                .IsOptional() _
                .HasColumnType("int")

            ' SQL Server money has precision 19 and scale 4, so an amount keeps at most four
            ' decimal places and a fifth, as in 10.12345, cannot be stored. All five amount
            ' columns use this type.
            Me.Property(Function(x) x.Consideration) _
                .HasColumnName("Consideration") _
                .IsOptional() _
                .HasColumnType("money") _
                .HasPrecision(19, 4)

            Me.Property(Function(x) x.MortgageConsideration) _
                .HasColumnName("MortgageConsideration") _
                .IsOptional() _
                .HasColumnType("money") _
                .HasPrecision(19, 4)

            Me.Property(Function(x) x.DeedTax) _
                .HasColumnName("DeedTax") _
                .IsOptional() _
                .HasColumnType("money") _
                .HasPrecision(19, 4)

            Me.Property(Function(x) x.MortgageTax) _
                .HasColumnName("MortgageTax") _
                .IsOptional() _
                .HasColumnType("money") _
                .HasPrecision(19, 4)

            Me.Property(Function(x) x.PublicTrustTax) _
                .HasColumnName("PublicTrustTax") _
                .IsOptional() _
                .HasColumnType("money") _
                .HasPrecision(19, 4)

        End Sub

    End Class

End Namespace
