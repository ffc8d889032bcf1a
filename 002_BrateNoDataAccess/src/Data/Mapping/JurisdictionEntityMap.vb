Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
''' <summary>
''' Tells Entity Framework how JurisdictionEntity maps onto the Jurisdictions table: primary key,
''' column names, SQL types, nullability and maximum lengths. It takes effect once added to the
''' model builder's configurations.
''' </summary>
Public Class JurisdictionEntityMap : Inherits EntityTypeConfiguration(Of JurisdictionEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("Jurisdictions")
        ' JurisdictionId is both the primary key and the identity column set up below, so inserts
        ' take their key from the database.
        HasKey(Function(x) x.JurisdictionId)
        ' Identity key: the database assigns JurisdictionID on insert.
        [Property](Function(x) x.JurisdictionId).HasColumnName("JurisdictionID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' IsUnicode(False) with varchar keeps the column non-Unicode, matching its SQL type.
        [Property](Function(x) x.JurisdictionName).HasColumnName("JurisdictionName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' JurisdictionCode holds at most 10 characters and JurisdictionName 50, and both may be
        ' null.
        [Property](Function(x) x.JurisdictionCode).HasColumnName("JurisdictionCode").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
    End Sub
End Class
End Namespace
