' Maps legal-description rows to the Legals table, setting length limits on the text fields,
' column names that include several abbreviations, and optional links to a subdivision and a city.
' Each row carries its document id in DocID as a plain value, with no navigation configured for it
' here.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class LegalEntityMap
        Inherits EntityTypeConfiguration(Of LegalEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.LegalId)
            ' The short limits suit compact fields: Section allows two characters, so "36" passes
            ' while "100" fails validation on save, and Block, Township and Range allow seven.
            Me.Property(Function(t) t.Block).HasMaxLength(7)
            Me.Property(Function(t) t.Lot).HasMaxLength(10)
            Me.Property(Function(t) t.Township).HasMaxLength(7)
            Me.Property(Function(t) t.Range).HasMaxLength(7)
            Me.Property(Function(t) t.Section).HasMaxLength(2)
            Me.Property(Function(t) t.Legal).HasMaxLength(1024)
            Me.Property(Function(t) t.Custom1).HasMaxLength(20)
            Me.Property(Function(t) t.Custom2).HasMaxLength(20)
            Me.Property(Function(t) t.Custom3).HasMaxLength(20)
            Me.Property(Function(t) t.SurveyName).HasMaxLength(256)

            ToTable("Legals")
            Me.Property(Function(t) t.LegalId).HasColumnName("LegalID")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.CityId).HasColumnName("CityID")
            Me.Property(Function(t) t.SubdivisionId).HasColumnName("SubdivisionID")
            Me.Property(Function(t) t.Block).HasColumnName("Block")
            Me.Property(Function(t) t.Lot).HasColumnName("Lot")
            ' Township, Range and Section are stored in the abbreviated columns Twp, Rge and Sec,
            ' and SortOrder is stored in Sort, so raw SQL must use those names.
            Me.Property(Function(t) t.Township).HasColumnName("Twp")
            Me.Property(Function(t) t.Range).HasColumnName("Rge")
            Me.Property(Function(t) t.Section).HasColumnName("Sec")
            Me.Property(Function(t) t.Legal).HasColumnName("Legal")
            Me.Property(Function(t) t.LegalCompare).HasColumnName("LegalCompare")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.Custom1).HasColumnName("Custom1")
            Me.Property(Function(t) t.Custom2).HasColumnName("Custom2")
            Me.Property(Function(t) t.Custom3).HasColumnName("Custom3")
            Me.Property(Function(t) t.Page).HasColumnName("Page")
            Me.Property(Function(t) t.SortOrder).HasColumnName("Sort")
            Me.Property(Function(t) t.AbstractNumber).HasColumnName("AbstractNumber")
            Me.Property(Function(t) t.SurveyName).HasColumnName("SurveyName")

            'Relationships
            HasOptional(Of SubdivisionEntity)(Function(model) model.SubdivisionEntity).WithMany().HasForeignKey(Function(parent) parent.SubdivisionId)
            ' Like the subdivision link above, the city link is optional, so a legal may have a
            ' null CityId. Calling WithMany with no argument means city entities expose no
            ' collection of legals.
            HasOptional(Of CityEntity)(Function(model) model.CityEntity).WithMany().HasForeignKey(Function(parent) parent.CityId)


        End Sub
    End Class

End Namespace
