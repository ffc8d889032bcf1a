Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The instruments of a document with the book, volume/certificate and page each was filed
    ''' under; the database numbers each row.
    ''' </summary>
    Public Class DocumentInstrumentEntityMap
        Inherits EntityTypeConfiguration(Of DocumentInstrumentEntity)

        ''' <summary>
        ''' Maps each document-to-instrument row to DocInstruments. The Documents map makes its
        ''' DocID required, and this map configures its InstrumentID link.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.DocumentInstrumentId)
            Me.ToTable("DocInstruments")
            Me.Property(Function(t) t.DocumentInstrumentId).HasColumnName("DocInstrumentID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentID")
            Me.Property(Function(t) t.IsPrimary).HasColumnName("IsPrimary")
            Me.Property(Function(t) t.Book).HasColumnName("Book")
            Me.Property(Function(t) t.VolCert).HasColumnName("VolCert")
            Me.Property(Function(t) t.Page).HasColumnName("Page")
            ' The filing references are non-Unicode and capped at 30 characters for Book and 10
            ' each for Page and VolCert. An 11-character page such as 12345678901 fails EF's
            ' save-time validation when that is enabled.
            Me.Property(Function(t) t.Book).IsUnicode(False).HasMaxLength(30)
            Me.Property(Function(t) t.Page).IsUnicode(False).HasMaxLength(10)
            Me.Property(Function(t) t.VolCert).IsUnicode(False).HasMaxLength(10)
            ' HasRequired makes InstrumentID mandatory, so every row names an instrument.
            ' WithMany() gives the instrument no collection of these rows.
            Me.HasRequired(Function(t) t.InstrumentEntity).WithMany().HasForeignKey(Function(t) t.InstrumentId)
        End Sub
    End Class
End Namespace
