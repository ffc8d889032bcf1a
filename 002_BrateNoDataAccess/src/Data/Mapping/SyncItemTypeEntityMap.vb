' Maps SyncItemTypeEntity to the SyncItemTypes lookup table with a caller-assigned integer key and
' a required type name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Xml.Serialization
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class SyncItemTypeEntityMap
        Inherits EntityTypeConfiguration(Of SyncItemTypeEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.TypeID)
            ' The key is not generated, so each new type needs an explicit TypeID. TypeName has no
            ' IsUnicode call and so keeps Entity Framework's default Unicode string mapping.
            Me.Property(Function(t) t.TypeID).IsRequired().HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.TypeName).IsRequired().HasMaxLength(50)

            ToTable("SyncItemTypes")
            Me.Property(Function(t) t.TypeID).HasColumnName("TypeID")
            Me.Property(Function(t) t.TypeName).HasColumnName("TypeName")
        End Sub

    End Class

End Namespace
