' Maps EPackageXmlEntity to the ePackageXML table, which stores a whole XML document per row,
' keyed to a package id.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps the EPackageXML Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class EPackageXmlEntityMap : Inherits EntityTypeConfiguration(Of EPackageXmlEntity)

        ''' <summary>
        ''' Coverage exclusion with the project's reason value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.StraightFurwardMapping)>
        Public Sub New()

            ' Table Mapping
            Me.ToTable("ePackageXML")

            ' Primary Key
            Me.HasKey(Function(x) x.Id)

            ' Properties
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            ' Required, so every stored XML row names a package; no navigation to ePackage is
            ' configured.
            Me.Property(Function(x) x.EPackageId) _
                .HasColumnName("ePackageID") _
                .IsRequired() _
                .HasColumnType("int")

            ' The SQL xml type makes the server parse the value, so text that is not well-formed
            ' XML is rejected on insert.
            Me.Property(Function(x) x.FullXml) _
                .HasColumnName("FullXML") _
                .IsRequired() _
                .HasColumnType("xml")

        End Sub

    End Class

End Namespace
