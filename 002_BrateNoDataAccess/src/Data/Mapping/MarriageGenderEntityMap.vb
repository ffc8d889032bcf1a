Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The genders a marriage licence party can be given, with the value each exports as.
    ''' </summary>
    Public Class MarriageGenderEntityMap
        Inherits EntityTypeConfiguration(Of MarriageGenderEntity)

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.MarriageGenderId)
            Me.ToTable("MarriageGenders")
            Me.Property(Function(t) t.MarriageGenderId).HasColumnName("MarriageGenderID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DisplayText).HasColumnName("DisplayText")
            Me.Property(Function(t) t.ExportValue).HasColumnName("ExportValue")
        End Sub
    End Class
End Namespace
