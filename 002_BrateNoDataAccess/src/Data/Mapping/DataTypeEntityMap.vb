Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The data types an e-request PDF field can hold.
    ''' </summary>
    Public Class DataTypeEntityMap
        Inherits EntityTypeConfiguration(Of DataTypeEntity)

        ''' <summary>
        ''' Maps the data type list to DataTypes. The key column is named exactly DataTypeId, so SQL
        ''' written against this table must use that spelling.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.DataTypeId)
            Me.ToTable("DataTypes")
            Me.Property(Function(t) t.DataTypeId).HasColumnName("DataTypeId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DataTypeDescription).HasColumnName("DataTypeDescription")
            Me.Property(Function(t) t.VitalsKey).HasColumnName("VitalsKey")
            ' Property returns the same configuration as the earlier call, so this call adds to
            ' it. The description keeps its column name and also becomes a required non-Unicode
            ' field of at most 25 characters. A null or 26-character value fails EF's save-time
            ' validation when that is enabled.
            Me.Property(Function(t) t.DataTypeDescription).IsRequired().IsUnicode(False).HasMaxLength(25)
        End Sub
    End Class
End Namespace
