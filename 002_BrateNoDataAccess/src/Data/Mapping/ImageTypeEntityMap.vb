' Maps image-type rows to the ImageTypes table, setting the key, the column names and a
' 30-character limit on the name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class ImageTypeEntityMap
        Inherits EntityTypeConfiguration(Of ImageTypeEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.ImageTypeId)

            ' A Name of 31 characters fails EF validation on save, while 30 passes.
            Me.Property(Function(t) t.Name).HasMaxLength(30)

            ToTable("ImageTypes")

            Me.Property(Function(t) t.ImageTypeId).HasColumnName("ImageTypeID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.IsPrivate).HasColumnName("Private")
            Me.Property(Function(t) t.ExportToiDoc).HasColumnName("ExportToiDoc")
        End Sub
    End Class

End Namespace
