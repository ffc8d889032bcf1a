' Configures, through Entity Framework's fluent mapping, how witness records map to the
' MarriageWitnesses table: the key, column names, SQL types, nullability and lengths. The settings
' take effect only once this configuration is registered with the model builder.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class MarriageWitnesseEntityMap
    Inherits EntityTypeConfiguration(Of MarriageWitnesseEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("MarriageWitnesses")
        Me.HasKey(Function(x) x.WitnessId)

        ' WitnessID is an identity column, so the database assigns it on insert and the generated
        ' value replaces the new entity's key after saving.
        Me.Property(Function(x) x.WitnessId).HasColumnName("WitnessID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        ' LicenseID is a plain required int, and this map declares no relationship on it.
        Me.Property(Function(x) x.LicenseId).HasColumnName("LicenseID").IsRequired().HasColumnType("int")
        ' These strings are non-Unicode varchar, so characters outside the database code page may
        ' not be stored faithfully. Each one is nullable and capped at the given length.
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.City).HasColumnName("City").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.County).HasColumnName("County").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' State is stored as an int, unlike the two-letter text State in the party lookup map.
        Me.Property(Function(x) x.State).HasColumnName("State").IsOptional().HasColumnType("int")
        Me.Property(Function(x) x.FirstName).HasColumnName("FirstName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.LastName).HasColumnName("LastName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.Title).HasColumnName("Title").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.Street).HasColumnName("Street").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        Me.Property(Function(x) x.Zip).HasColumnName("Zip").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
        Me.Property(Function(x) x.Type).HasColumnName("Type").IsOptional().HasColumnType("int")
        Me.Property(Function(x) x.CredentialsRecorded).HasColumnName("CredentialsRecorded").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.TelephoneNumber).HasColumnName("TelephoneNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
    End Sub
End Class
End Namespace
