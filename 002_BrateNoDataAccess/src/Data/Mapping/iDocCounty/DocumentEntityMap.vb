' Maps DocumentEntity to the Documents table and wires up its child collections. Scalar columns
' are configured first: an identity key, recording and return details, and money amounts. Each
' HasMany call then ties a collection to the child's DocumentId property, which the shown child
' maps store in a DocID column. This gives one-to-many relationships with nullable foreign keys.
Option Explicit On
Option Strict On

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
Public Class DocumentEntityMap
    Inherits EntityTypeConfiguration(Of DocumentEntity)

    Public Sub New()

        ' table
        ToTable("Documents")

        ' key
        HasKey(Function(x) x.DocumentId)

        ' properties
        Me.Property(Function(x) x.DocumentId).IsRequired().HasColumnType("int").HasColumnName("DocID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' MelriBexDocumentId is a plain optional integer here and is not set up as a relationship.
        ' Calling IsOptional last has the same effect as it does in the other chains.
        Me.Property(Function(x) x.MelriBexDocumentId).HasColumnType("int").HasColumnName("MelriBexDocumentId").IsOptional()
        Me.Property(Function(x) x.DocumentNumber).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20).HasColumnName("DocNumber")
        Me.Property(Function(x) x.RecordDateTime).IsOptional().HasColumnType("datetime").HasColumnName("RecordDateTime")
        Me.Property(Function(x) x.DocumentDate).IsOptional().HasColumnType("datetime").HasColumnName("DocumentDate")
        Me.Property(Function(x) x.Instrument).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("Instrument")
        Me.Property(Function(x) x.Book).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("Book")
        Me.Property(Function(x) x.Page).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("Page")
        Me.Property(Function(x) x.Pages).IsOptional().HasColumnType("int").HasColumnName("Pages")
        Me.Property(Function(x) x.BookType).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30).HasColumnName("BookType")
        ' Notes has no length cap, unlike every other string here, so EF validation places no
        ' limit on it.
        Me.Property(Function(x) x.Notes).IsOptional().IsUnicode(False).HasColumnType("varchar").HasColumnName("Notes")

        Me.Property(Function(x) x.ReturnName).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("ReturnName")
        Me.Property(Function(x) x.ReturnAddressLine1).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("ReturnAdd1")
        Me.Property(Function(x) x.ReturnAddressLine2).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("ReturnAdd2")
        Me.Property(Function(x) x.ReturnCity).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50).HasColumnName("ReturnCity")
        ' ReturnState allows only two characters, and a longer value fails EF validation on save.
        Me.Property(Function(x) x.ReturnState).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(2).HasColumnName("ReturnState")
        Me.Property(Function(x) x.ReturnZip).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15).HasColumnName("ReturnZip")
        Me.Property(Function(x) x.ReturnDate).IsOptional().HasColumnType("datetime").HasColumnName("ReturnDate")
        Me.Property(Function(x) x.ValidatedDate).IsOptional().HasColumnType("datetime").HasColumnName("ValidatedDate")
        Me.Property(Function(x) x.Department).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30).HasColumnName("Department")

        Me.Property(Function(x) x.FileNumber).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20).HasColumnName("FileNumber")
        ' The money columns are fixed at 19 digits with 4 after the decimal point, matching SQL
        ' Server's money type, so amounts keep four fractional digits.
        Me.Property(Function(x) x.Consideration).IsOptional().HasColumnType("money").HasPrecision(19, 4).HasColumnName("Consideration")
        Me.Property(Function(x) x.Description).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(40).HasColumnName("Description")
        Me.Property(Function(x) x.TotalFees).IsOptional().HasColumnType("money").HasPrecision(19, 4).HasColumnName("TotalFees")
        Me.Property(Function(x) x.ReleasedBy).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20).HasColumnName("ReleasedBy")
        Me.Property(Function(x) x.MortgageAmount).IsOptional().HasColumnType("money").HasPrecision(19, 4).HasColumnName("MortgageAmount")
        ' Unlike the other dates, ExpirationDate is a date column, so the time of day on the
        ' DateTime is not kept.
        Me.Property(Function(x) x.ExpirationDate).IsOptional().HasColumnType("date").HasColumnName("ExpirationDate")
        Me.Property(Function(x) x.VolCert).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10).HasColumnName("VolCert")


        ' WithOptional() without an argument means the child has no navigation back to the
        ' document. Because the relationship is optional, EF does not cascade deletes by default:
        ' deleting a document sets DocumentId to null on tracked children rather than removing
        ' them.
        HasMany(Function(model) model.DocumentClasses).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)
        HasMany(Function(model) model.Collaterals).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)
        HasMany(Function(model) model.AssessorNumbers).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)
        HasMany(Function(model) model.CustomFields).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)
        HasMany(Function(model) model.Legals).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)
        HasMany(Function(model) model.Parties).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)

        ' RelatedDocuments uses the same shape, and its rows point back through DocumentId to the
        ' document that owns them.
        HasMany(Function(model) model.RelatedDocuments).WithOptional().HasForeignKey(Function(reverse) reverse.DocumentId)

    End Sub

End Class
End Namespace
