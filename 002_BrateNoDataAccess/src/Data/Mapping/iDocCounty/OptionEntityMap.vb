Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    ''' <summary>
    ''' The public site's options: one value per key.
    ''' </summary>
    Public Class OptionEntityMap
        Inherits EntityTypeConfiguration(Of OptionEntity)

        ''' <summary>
        ''' Maps options to the Options table with the SQL types spelled out. The table is named
        ''' before the key, and the order of these fluent calls makes no difference.
        ''' </summary>
        Public Sub New()
            Me.ToTable("Options")
            ' HasKey names Integer as the key type explicitly, and OptionID is required and
            ' generated by the database on insert.
            Me.HasKey(Of Integer)(Function(x) x.OptionId)
            Me.Property(Function(x) x.OptionId).HasColumnName("OptionID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' OptionKey is a nullable varchar(50): HasColumnType gives varchar and HasMaxLength
            ' gives the 50, so a 51-character key does not fit.
            Me.Property(Function(x) x.OptionKey).HasColumnName("OptionKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' OptionValue is varchar(max), so this map sets no length limit on values. Both text
            ' columns are non-Unicode.
            Me.Property(Function(x) x.OptionValue).HasColumnName("OptionValue").IsOptional().IsUnicode(False).HasColumnType("varchar(max)")
        End Sub
    End Class

    ''' <summary>
    ''' The parties of the published documents.
    ''' </summary>
    Public Class PartyEntityMap
        Inherits EntityTypeConfiguration(Of PartyEntity)

        ''' <summary>
        ''' Maps parties to the Parties table with explicit SQL types, in the same style as the
        ''' option map above.
        ''' </summary>
        Public Sub New()
            Me.ToTable("Parties")
            Me.HasKey(Of Integer)(Function(x) x.PartyId)
            Me.Property(Function(x) x.PartyId).HasColumnName("PartyID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' DocumentId maps to DocID, and PartyType is an int. Both are optional, so their
            ' columns may hold NULL.
            Me.Property(Function(x) x.DocumentId).HasColumnName("DocID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.PartyType).HasColumnName("PartyType").IsOptional().HasColumnType("int")
            ' PartyName is a nullable non-Unicode varchar(450).
            Me.Property(Function(x) x.PartyName).HasColumnName("PartyName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(450)
        End Sub
    End Class

End Namespace
