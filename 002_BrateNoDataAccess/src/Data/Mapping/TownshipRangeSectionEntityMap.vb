Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' Township, range and section rows, each with the section template it uses.
    ''' </summary>
    Public Class TownshipRangeSectionEntityMap
        Inherits EntityTypeConfiguration(Of TownshipRangeSectionEntity)

        ''' <summary>
        ''' Maps each township, range and section row to the TRS table, whose column names are
        ''' abbreviated. The attribute keeps this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.TownshipRangeSectionID)
            Me.ToTable("TRS")
            ' The key property TownshipRangeSectionID maps to TRSID, which is generated by the
            ' database on insert.
            Me.Property(Function(t) t.TownshipRangeSectionID).HasColumnName("TRSID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.Township).HasColumnName("Township")
            ' Township and range each have a direction column and a fraction column: TwpDir and
            ' TwpFrac, RgeDir and RgeFrac. Raw SQL must use these short names rather than the
            ' property names.
            Me.Property(Function(t) t.TownshipDirection).HasColumnName("TwpDir")
            Me.Property(Function(t) t.TownshipFraction).HasColumnName("TwpFrac")
            Me.Property(Function(t) t.Range).HasColumnName("Range")
            Me.Property(Function(t) t.RangeDirection).HasColumnName("RgeDir")
            Me.Property(Function(t) t.RangeFraction).HasColumnName("RgeFrac")
            Me.Property(Function(t) t.Section).HasColumnName("Section")
            ' SectionTemplateID is a plain column, with no relationship configured here.
            Me.Property(Function(t) t.SectionTemplateID).HasColumnName("SectionTemplateId")
        End Sub
    End Class
End Namespace
