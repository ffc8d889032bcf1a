' Configures how Entity Framework maps SectionTemplateEntity onto the SectionTemplates table. The
' table has an identity integer key, a name of up to 40 characters, and 32 short text columns.
' Those columns form four groups of eight, prefixed NW, NE, SW and SE and numbered 1 to 8. Every
' setting is applied in the constructor, so the mapping is fixed once an instance is registered
' with the model builder and does not vary per query.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class SectionTemplateEntityMap
        Inherits EntityTypeConfiguration(Of SectionTemplateEntity)

        ''' <summary>
        ''' The coverage attribute carries the GeneratedCode reason, and the constructor holds only
        ''' declarative mapping calls with no branches.
        ''' </summary>
        <Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Public Sub New()
            ToTable("SectionTemplates")
            ' The database assigns SectionTemplateID on insert, and Entity Framework reads the
            ' generated value back into the entity after SaveChanges, so a value set in code
            ' before adding the entity is not written.
            HasKey(Function(x) x.SectionTemplateId)
            Me.Property(Function(x) x.SectionTemplateId).HasColumnName("SectionTemplateID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Name may be null, and with IsUnicode(False) on a varchar column it is stored as
            ' single-byte text, so characters outside the column's code page may not survive a
            ' round trip. A 41-character name fails Entity Framework's length validation before
            ' any SQL is sent.
            Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(40)
            ' Each of the 32 corner columns follows one pattern: optional, non-Unicode varchar of
            ' at most 4 characters. For example, "12345" (five characters) fails validation on
            ' save, while null or an empty string is accepted. Column names are upper-case (NW1)
            ' while properties are Pascal-case (Nw1), and HasColumnName is what binds them, so
            ' renaming either side needs the matching call here changed too.
            Me.Property(Function(x) x.Nw1).HasColumnName("NW1").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw2).HasColumnName("NW2").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw3).HasColumnName("NW3").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw4).HasColumnName("NW4").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw5).HasColumnName("NW5").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw6).HasColumnName("NW6").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw7).HasColumnName("NW7").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Nw8).HasColumnName("NW8").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            ' The NE group follows the same rules as NW; the number in each property must match
            ' the column's, or values land in the wrong column.
            Me.Property(Function(x) x.Ne1).HasColumnName("NE1").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne2).HasColumnName("NE2").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne3).HasColumnName("NE3").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne4).HasColumnName("NE4").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne5).HasColumnName("NE5").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne6).HasColumnName("NE6").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne7).HasColumnName("NE7").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Ne8).HasColumnName("NE8").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            ' The SW group follows the same optional four-character rule.
            Me.Property(Function(x) x.Sw1).HasColumnName("SW1").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw2).HasColumnName("SW2").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw3).HasColumnName("SW3").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw4).HasColumnName("SW4").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw5).HasColumnName("SW5").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw6).HasColumnName("SW6").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw7).HasColumnName("SW7").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Sw8).HasColumnName("SW8").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            ' The SE group holds the last eight of the 32 columns, under the same rules.
            Me.Property(Function(x) x.Se1).HasColumnName("SE1").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se2).HasColumnName("SE2").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se3).HasColumnName("SE3").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se4).HasColumnName("SE4").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se5).HasColumnName("SE5").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se6).HasColumnName("SE6").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se7).HasColumnName("SE7").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
            Me.Property(Function(x) x.Se8).HasColumnName("SE8").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4)
        End Sub
    End Class

End Namespace
