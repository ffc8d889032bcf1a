' Maps the global application value entity onto the GlobalApplicationValues table: an int identity
' key plus a KeyName and Value pair, both of them optional.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    Public Class GlobalApplicationValueEntityMap
        Inherits EntityTypeConfiguration(Of GlobalApplicationValueEntity)
#Region " Constructor "
        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' Primary Key

            Me.ToTable("GlobalApplicationValues")
            Me.HasKey(Of Int32)(Function(x) x.GlobalApplicationValueId)

            ' Identity means new rows get their id from the database, which is copied back into
            ' GlobalApplicationValueId after saving.
            Me.Property(Of Int32)(Function(x) x.GlobalApplicationValueId).HasColumnName("GlobalApplicationValueId").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' KeyName and Value are not marked required, so either column may be null. Value
            ' allows up to 5096 characters.
            Me.Property(Function(x) x.KeyName).HasColumnName("KeyName").IsUnicode(True).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.Value).HasColumnName("Value").IsUnicode(True).HasColumnType("varchar").HasMaxLength(5096)
        End Sub

#End Region

    End Class

End Namespace
