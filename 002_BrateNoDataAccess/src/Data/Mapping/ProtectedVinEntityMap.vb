' Configures, through the Entity Framework fluent API, how ProtectedVinEntity maps to the
' ProtectedVins table: its key, column names, SQL types, nullability and string lengths. The
' constructor holds every rule, and the rules apply once an instance is added to a model builder's
' configurations, before the model is first built.
Option Explicit On
Option Strict On

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class ProtectedVinEntityMap
    Inherits EntityTypeConfiguration(Of ProtectedVinEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotTestable)>
    Public Sub New()

        ' table
        ToTable("ProtectedVins")

        ' key
        HasKey(Function(x) x.ProtectedVinId)

        ' properties
        Me.Property(Function(x) x.ProtectedVinId).IsRequired().HasColumnType("int").HasColumnName("ProtectedVinID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' VIN is the only required column besides the key. Its 25-character cap makes EF
        ' validation on save reject longer values, and IsUnicode(False) keeps it a non-Unicode
        ' varchar.
        Me.Property(Function(x) x.Vin).IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(25).HasColumnName("VIN")
        Me.Property(Function(x) x.StartDate).IsOptional().HasColumnType("datetime").HasColumnName("StartDate")
        Me.Property(Function(x) x.ExpirationDate).IsOptional().HasColumnType("datetime").HasColumnName("ExpirationDate")
        Me.Property(Function(x) x.Reason).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(255).HasColumnName("Reason")
        Me.Property(Function(x) x.UserId).IsOptional().HasColumnType("int").HasColumnName("UserID")
        Me.Property(Function(x) x.DateStamp).IsOptional().HasColumnType("datetime").HasColumnName("DateStamp")


    End Sub

End Class
End Namespace
