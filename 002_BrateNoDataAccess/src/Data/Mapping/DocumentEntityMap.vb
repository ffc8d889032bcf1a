Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The recorded documents: number, department, dates, who it came from and returns to, fees
    ''' paid, and the instruments, parties, legals, classes, assessor numbers, collateral and images
    ''' it holds.
    ''' </summary>
    Public Class DocumentEntityMap
        Inherits EntityTypeConfiguration(Of DocumentEntity)

        ''' <summary>
        ''' Maps documents to the Documents table and sets up every child collection from the
        ''' document side. The DocID links of classes, instruments and images are defined here, not
        ''' in their own maps.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.DocumentId)
            Me.ToTable("Documents")
            ' DocID is numbered by the database on insert, so a new document has its real key only
            ' after SaveChanges. EF gives that key to children added to its collections below when
            ' the graph is saved.
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DocumentNumber).HasColumnName("DocNumber")
            Me.Property(Function(t) t.DepartmentId).HasColumnName("DepartmentID")
            Me.Property(Function(t) t.DocumentDate).HasColumnName("DocumentDate")
            ' Several properties map to columns with other names, such as DateRecorded to
            ' RecordDateTime and PaidAmount to Paid. SQL written against the table must use the
            ' column names.
            Me.Property(Function(t) t.DateRecorded).HasColumnName("RecordDateTime")
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptID")
            Me.Property(Function(t) t.ReceivedFrom).HasColumnName("ReceivedFrom")
            Me.Property(Function(t) t.ReceivedDate).HasColumnName("ReceivedDate")
            Me.Property(Function(t) t.ReturnToSelectionName).HasColumnName("ReturnToSelectionName")
            Me.Property(Function(t) t.ReturnTo).HasColumnName("ReturnTo")
            Me.Property(Function(t) t.ReturnAddressLine1).HasColumnName("ReturnAdd1")
            Me.Property(Function(t) t.ReturnAddressLine2).HasColumnName("ReturnAdd2")
            Me.Property(Function(t) t.ReturnCity).HasColumnName("ReturnCity")
            Me.Property(Function(t) t.ReturnState).HasColumnName("ReturnState")
            Me.Property(Function(t) t.ReturnZip).HasColumnName("ReturnZip")
            Me.Property(Function(t) t.DateReturned).HasColumnName("DateReturned")
            Me.Property(Function(t) t.Pages).HasColumnName("Pages")
            Me.Property(Function(t) t.PaidAmount).HasColumnName("Paid")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.InternalNotes).HasColumnName("InternalNotes")
            Me.Property(Function(t) t.Consideration).HasColumnName("Consideration")
            Me.Property(Function(t) t.UCCDescription).HasColumnName("UCCDesc")
            Me.Property(Function(t) t.ReleasedBy).HasColumnName("ReleasedBy")
            Me.Property(Function(t) t.FileNumber).HasColumnName("FileNumber")
            Me.Property(Function(t) t.Exempt).HasColumnName("Exempt")
            Me.Property(Function(t) t.Charged).HasColumnName("Charged")
            Me.Property(Function(t) t.TitleNumber).HasColumnName("TitleNumber")
            Me.Property(Function(t) t.CreateDateTime).HasColumnName("CreateDateTime")
            Me.Property(Function(t) t.CreatorId).HasColumnName("CreatorID")
            Me.Property(Function(t) t.LastModifiedDateTime).HasColumnName("LastModDateTime")
            Me.Property(Function(t) t.LastModificationId).HasColumnName("LastModID")
            Me.Property(Function(t) t.ValidatedDate).HasColumnName("ValidatedDate")
            Me.Property(Function(t) t.PrintReturnLabel).HasColumnName("PrintReturnLabel")
            Me.Property(Function(t) t.IsERecorded).HasColumnName("eRecorded")
            Me.Property(Function(t) t.EVendorId).HasColumnName("EVendorID")
            ' This map does not derive DocumentNumberPadded from DocumentNumber. Whatever the
            ' property holds is stored as given.
            Me.Property(Function(t) t.DocumentNumberPadded).HasColumnName("DocNumberPadded")
            Me.Property(Function(t) t.ExpirationDate).HasColumnName("ExpirationDate")
            Me.Property(Function(t) t.MortgageAmount).HasColumnName("MortgageAmount")
            Me.Property(Function(t) t.Source).HasColumnName("Source")
            Me.Property(Function(t) t.ReturnMethod).HasColumnName("ReturnMethod")
            Me.Property(Function(t) t.WasCreatedFromHelperImage).HasColumnName("WasCreatedFromHelperImage")
            ' These calls add to the configurations made above rather than replacing them.
            ' DocumentNumber becomes a non-Unicode string of at most 20 characters, so a
            ' 21-character number fails EF's save-time validation when that is on.
            Me.Property(Function(t) t.DocumentNumber).IsUnicode(False).HasMaxLength(20)
            ' The three amounts use the money column type, which on SQL Server keeps four decimal
            ' places.
            Me.Property(Function(t) t.PaidAmount).HasColumnType("money")
            Me.Property(Function(t) t.Consideration).HasColumnType("money")
            Me.Property(Function(t) t.MortgageAmount).HasColumnType("money")
            ' ReturnState holds at most two non-Unicode characters. A value such as a full state
            ' name is rejected before it reaches the database when validation is on.
            Me.Property(Function(t) t.ReturnState).IsUnicode(False).HasMaxLength(2)
            ' WithRequired makes DocID mandatory on instruments and parties, so each must belong
            ' to a document. The empty WithRequired() leaves them without a navigation back to it.
            Me.HasMany(Function(t) t.DocumentInstruments).WithRequired().HasForeignKey(Function(t) t.DocumentId)
            Me.HasMany(Function(t) t.Parties).WithRequired().HasForeignKey(Function(t) t.DocumentId)
            ' WithOptional lets legals, assessor numbers, classes, collaterals and images have an
            ' empty DocID, so they can be saved without a document.
            Me.HasMany(Function(t) t.Legals).WithOptional().HasForeignKey(Function(t) t.DocumentId)
            Me.HasMany(Function(t) t.AssessorNumbers).WithOptional().HasForeignKey(Function(t) t.DocumentId)
            Me.HasMany(Function(t) t.DocumentClasses).WithOptional().HasForeignKey(Function(t) t.DocumentId)
            Me.HasMany(Function(t) t.Collaterals).WithOptional().HasForeignKey(Function(t) t.DocumentId)
            Me.HasMany(Function(t) t.Images).WithOptional().HasForeignKey(Function(t) t.DocumentId)
        End Sub
    End Class
End Namespace
