' Maps ZipCodeEntity onto the ZipCodes table, fixing each column's name, SQL type and length.
' Every text column is non-Unicode varchar. The location fields are optional, but the four
' WeatherDotGov fields are required, so a row cannot be saved until all four are filled.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class ZipCodeEntityMap
        Inherits EntityTypeConfiguration(Of ZipCodeEntity)

        Public Sub New()
            Me.ToTable("ZipCodes")
            Me.HasKey(Of Integer)(Function(x) x.ZipCodeId)
            ' Identity makes the database assign ZipCodeID on insert and EF reads it back, so any
            ' value set before saving is ignored.
            Me.Property(Function(x) x.ZipCodeId).HasColumnName("ZipCodeID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.Zip).HasColumnName("Zip").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15)
            Me.Property(Function(x) x.City).HasColumnName("City").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
            ' State allows two characters, and a longer value fails EF validation before
            ' SaveChanges reaches the database.
            Me.Property(Function(x) x.State).HasColumnName("State").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(2)
            Me.Property(Function(x) x.County).HasColumnName("County").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
            ' Lat and Lon are stored as varchar text of up to 255 characters, so any numeric use
            ' must first parse them.
            Me.Property(Function(x) x.Lat).HasColumnName("Lat").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(255)
            Me.Property(Function(x) x.Lon).HasColumnName("Lon").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(255)
            Me.Property(Function(x) x.Type).HasColumnName("Type").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(12)
            '-- Configuration WeatherDotGovGridId
            Me.Property(Function(x) x.WeatherDotGovGridId).HasColumnName("WeatherDotGovGridId").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(12)
            '-- Configuration WeatherDotGOvGridX
            Me.Property(Function(x) x.WeatherDotGOvGridX).HasColumnName("WeatherDotGOvGridX").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(12)
            '-- Configuration WeatherDotGovGridY
            Me.Property(Function(x) x.WeatherDotGovGridY).HasColumnName("WeatherDotGovGridY").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(12)
            Me.Property(Function(x) x.WeatherDotGovStationIdentifier).HasColumnName("WeatherDotGovStationIdentifier").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(12)
        End Sub
    End Class
End Namespace
