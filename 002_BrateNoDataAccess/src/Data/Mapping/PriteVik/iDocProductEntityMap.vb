Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The database assigns iDocProductId on insert.
    ''' </summary>
    Public Class iDocProductEntityMap
        Inherits EntityTypeConfiguration(Of IDocProductEntity)
        ''' <summary>
        ''' Configures the Entity Framework mapping of IDocProductEntity: the constructor sets the
        ''' table, the key and the column rules together.
        ''' </summary>
        Public Sub New()

            ' Uses the fixed table name iDocProducts rather than a name derived by convention.
            ToTable("iDocProducts")

            ' Each row is identified by iDocProductId alone.
            HasKey(Function(x) x.iDocProductId)

            ' Because of Identity, Entity Framework leaves this value out of inserts and reads the
            ' generated value back into the entity.
            [Property](Function(x) x.iDocProductId).HasColumnName("iDocProductId").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Required, with up to 250 non-Unicode characters.
            [Property](Function(x) x.ProductDescription).HasColumnName("ProductDescription").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(250)
        End Sub
    End Class
End Namespace
