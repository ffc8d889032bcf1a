Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The fields of the program that imports, exports and protection settings can name.
    ''' </summary>
    Public Class MelriBexFieldEntityMap
        Inherits EntityTypeConfiguration(Of MelriBexFieldEntity)

        ''' <summary>
        ''' Maps the entity to the MelriBexFields table. The attribute keeps this constructor out of
        ''' code-coverage reports. The settings take effect only once the map is added to the model
        ''' builder's configurations.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.MelriBexFieldId)
            Me.ToTable("MelriBexFields")
            ' MelriBexFieldId is filled by the database on insert, so any value set on a new
            ' entity is not sent.
            Me.Property(Function(t) t.MelriBexFieldId).HasColumnName("MelriBexFieldId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.AlwaysShow).HasColumnName("AlwaysShow")
            Me.Property(Function(t) t.FieldCode).HasColumnName("FieldCode")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
        End Sub
    End Class
End Namespace
