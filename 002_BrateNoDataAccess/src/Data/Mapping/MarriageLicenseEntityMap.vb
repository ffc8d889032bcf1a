' Defines how Entity Framework maps MarriageLicenseEntity onto the MarriageLicenses table: its
' key, string length limits, required columns and an explicit column name for each mapped
' property. The constructor works in two passes: length and required facets first, then column
' names. Each Property call on the same lambda returns the same property configuration, so
' settings from both passes add up. For example, IssuedByTitle ends up required, limited to 150
' characters and named "IssuedByTitle". The order of the passes therefore does not change the
' result.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class MarriageLicenseEntityMap
        Inherits EntityTypeConfiguration(Of MarriageLicenseEntity)

        ''' <summary>
        ''' The constructor only declares mapping rules and holds no logic to test, so it is left
        ''' out of coverage figures.
        ''' </summary>
        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.LicenseID)

            ' Properties
            Me.Property(Function(t) t.LicenseNumber).HasMaxLength(20)

            ' IsRequired makes IssuedByTitle a non-nullable column, so a license whose
            ' IssuedByTitle is Nothing cannot be saved. IssuedByTitle is the only field in this
            ' first pass that is required.
            Me.Property(Function(t) t.IssuedByTitle).IsRequired().HasMaxLength(150)

            Me.Property(Function(t) t.IssuedByCounty).HasMaxLength(100)

            Me.Property(Function(t) t.CeremonyType).HasMaxLength(50)

            Me.Property(Function(t) t.MaritalStatus).HasMaxLength(50)

            Me.Property(Function(t) t.HowRelated).HasMaxLength(50)

            Me.Property(Function(t) t.CeremonyCity).HasMaxLength(100)

            Me.Property(Function(t) t.CeremonyCounty).HasMaxLength(100)

            Me.Property(Function(t) t.ReturnedByTitle).HasMaxLength(150)

            Me.Property(Function(t) t.ResidenceStreet).HasMaxLength(250)

            Me.Property(Function(t) t.ResidenceCity).HasMaxLength(250)

            Me.Property(Function(t) t.ResidenceZip).HasMaxLength(20)

            Me.Property(Function(t) t.MarriageLocation).HasMaxLength(100)

            Me.Property(Function(t) t.RecordedByTitle).HasMaxLength(150)

            Me.Property(Function(t) t.MailToStreet).HasMaxLength(250)

            Me.Property(Function(t) t.MailToCity).HasMaxLength(250)

            Me.Property(Function(t) t.MailToZip).HasMaxLength(20)

            Me.Property(Function(t) t.CeremonyPerformedBy).HasMaxLength(150)

            Me.Property(Function(t) t.MOMSApplicationID).HasMaxLength(25)

            Me.Property(Function(t) t.MasterControlNumber).HasMaxLength(50)

            Me.Property(Function(t) t.ContactEmailAddress).HasMaxLength(100)

            ' Table & Column Mappings
            Me.ToTable("MarriageLicenses")
            ' Most names in this pass equal the property names that convention would produce
            ' anyway. Stating them keeps the column fixed if a property is renamed: only the
            ' lambda changes, not the table.
            Me.Property(Function(t) t.LicenseID).HasColumnName("LicenseID")
            Me.Property(Function(t) t.LicenseNumber).HasColumnName("LicenseNumber")
            Me.Property(Function(t) t.ApplicationDate).HasColumnName("ApplicationDate")
            Me.Property(Function(t) t.MarriageDate).HasColumnName("MarriageDate")
            Me.Property(Function(t) t.IssuedBy).HasColumnName("IssuedBy")
            Me.Property(Function(t) t.IssuedByTitle).HasColumnName("IssuedByTitle")
            Me.Property(Function(t) t.IssuedByCounty).HasColumnName("IssuedByCounty")
            Me.Property(Function(t) t.PrintStats).HasColumnName("PrintStats")
            ' Here the property and column names differ. DocumentID is stored in the DocID column,
            ' so queries or scripts written against the table must use DocID.
            Me.Property(Function(t) t.DocumentID).HasColumnName("DocID")
            Me.Property(Function(t) t.ReceiptID).HasColumnName("ReceiptID")
            Me.Property(Function(t) t.CeremonyType).HasColumnName("CeremonyType")
            Me.Property(Function(t) t.AreApplicantsRelated).HasColumnName("AreApplicantsRelated")
            Me.Property(Function(t) t.MaritalStatus).HasColumnName("MaritalStatus")
            Me.Property(Function(t) t.HowRelated).HasColumnName("HowRelated")
            Me.Property(Function(t) t.CeremonyCity).HasColumnName("CeremonyCity")
            Me.Property(Function(t) t.CeremonyCounty).HasColumnName("CeremonyCounty")
            Me.Property(Function(t) t.RecordedDocID).HasColumnName("RecordedDocID")
            Me.Property(Function(t) t.CeremonyState).HasColumnName("CeremonyState")
            Me.Property(Function(t) t.ReturnedDate).HasColumnName("ReturnedDate")
            Me.Property(Function(t) t.ReturnedBy).HasColumnName("ReturnedBy")
            Me.Property(Function(t) t.ReturnedByTitle).HasColumnName("ReturnedByTitle")
            Me.Property(Function(t) t.ResidenceStreet).HasColumnName("ResidenceStreet")
            Me.Property(Function(t) t.ResidenceCity).HasColumnName("ResidenceCity")
            Me.Property(Function(t) t.ResidenceState).HasColumnName("ResidenceState")
            Me.Property(Function(t) t.ResidenceZip).HasColumnName("ResidenceZip")
            Me.Property(Function(t) t.HadCounseling).HasColumnName("HadCounseling")
            Me.Property(Function(t) t.IssueDate).HasColumnName("IssueDate")
            Me.Property(Function(t) t.MarriageLocation).HasColumnName("MarriageLocation")
            Me.Property(Function(t) t.RecordedDate).HasColumnName("RecordedDate")
            Me.Property(Function(t) t.RecordedBy).HasColumnName("RecordedBy")
            Me.Property(Function(t) t.RecordedByTitle).HasColumnName("RecordedByTitle")
            Me.Property(Function(t) t.MailToStreet).HasColumnName("MailToStreet")
            Me.Property(Function(t) t.MailToCity).HasColumnName("MailToCity")
            Me.Property(Function(t) t.MailToState).HasColumnName("MailToState")
            Me.Property(Function(t) t.MailToZip).HasColumnName("MailToZip")
            Me.Property(Function(t) t.CeremonyPerformedBy).HasColumnName("CeremonyPerformedBy")
            Me.Property(Function(t) t.MarriageType).HasColumnName("MarriageType")
            Me.Property(Function(t) t.FiveDayWaiver).HasColumnName("FiveDayWaiver")
            Me.Property(Function(t) t.ThreeDayWaiver).HasColumnName("ThreeDayWaiver")
            Me.Property(Function(t) t.IsResident).HasColumnName("IsResident")
            Me.Property(Function(t) t.MOMSApplicationID).HasColumnName("MOMSApplicationID")
            Me.Property(Function(t) t.MasterControlNumber).HasColumnName("MasterControlNumber")
            Me.Property(Function(t) t.ContactEmailAddress).HasColumnName("ContactEmailAddress")
            Me.Property(Function(t) t.LastModDateTime).HasColumnName("LastModDateTime")
            ' IsDirectIndexed is marked required here, in the naming pass, because it has no
            ' length facet in the first block. The column must never hold null.
            Me.Property(Function(t) t.IsDirectIndexed).IsRequired().HasColumnName("IsDirectIndexed")

            ' MarriageNotes carries all its settings here rather than in the first block: a
            ' 250-character limit, its column name and required. Required means Nothing is refused
            ' on save, so callers must supply at least an empty string.
            Me.Property(Function(t) t.MarriageNotes).HasMaxLength(250).HasColumnName("MarriageNotes").IsRequired()
            ' This is a second call on the same property configuration, so it adds to the line
            ' above rather than replacing it. The result is a non-Unicode varchar(250) column,
            ' unlike the other strings here, which use the default Unicode type.
            Me.Property(Function(t) t.MarriageNotes).HasColumnType("varchar")
        End Sub

    End Class

End Namespace
