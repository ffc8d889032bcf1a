' Tells Entity Framework 6 how TitleLienEntity maps onto the TitleLiens table. LienId is the key,
' text properties get length limits, two properties are required, and every property gets a column
' name. Rules set on one property in both blocks add to a single configuration. So
' LienHolderSelectionName ends up limited to 100 characters and also required.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' Title LienEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    06/12/2018
    ''' </remarks>
    Public Class TitleLienEntityMap
        Inherits EntityTypeConfiguration(Of TitleLienEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.LienId)

            ' Properties
            Me.Property(Function(t) t.Number).
                HasMaxLength(40)

            ' Line1 through Line4 share a limit of 46 characters each, so a 47-character Line3
            ' fails validation just as a long Line1 would.
            Me.Property(Function(t) t.Line1).
                HasMaxLength(46)

            Me.Property(Function(t) t.Line2).
                HasMaxLength(46)

            Me.Property(Function(t) t.Line3).
                HasMaxLength(46)

            Me.Property(Function(t) t.Line4).
                HasMaxLength(46)

            Me.Property(Function(t) t.Notes).
                HasMaxLength(256)

            Me.Property(Function(t) t.LienHolder).
                HasMaxLength(70)

            Me.Property(Function(t) t.LienHolderSelectionName).
                HasMaxLength(100)

            ' IsMobileHome is marked required, so it cannot be null in the model. If its type
            ' allows null, a null value fails validation on SaveChanges.
            Me.Property(Function(t) t.IsMobileHome).
                IsRequired()

            ' Table & Column Mappings
            ToTable("TitleLiens")
            ' The key is stored in a column named ID, not LienID, unlike the other keys in this
            ' namespace.
            Me.Property(Function(t) t.LienId).HasColumnName("ID")
            Me.Property(Function(t) t.TitleId).HasColumnName("TitleID")
            Me.Property(Function(t) t.Number).HasColumnName("Number")
            Me.Property(Function(t) t.Line1).HasColumnName("Line1")
            Me.Property(Function(t) t.Line2).HasColumnName("Line2")
            Me.Property(Function(t) t.Line3).HasColumnName("Line3")
            Me.Property(Function(t) t.Line4).HasColumnName("Line4")
            Me.Property(Function(t) t.Released).HasColumnName("Released")
            Me.Property(Function(t) t.ReleaseDateTime).HasColumnName("ReleaseDateTime")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.Amount).HasColumnName("Amount")
            Me.Property(Function(t) t.Pages).HasColumnName("Pages")
            Me.Property(Function(t) t.LienHolder).HasColumnName("LienHolder")
            ' Adding IsRequired here joins the 100-character limit set above, so
            ' LienHolderSelectionName must be present and no longer than 100 characters.
            Me.Property(Function(t) t.LienHolderSelectionName).HasColumnName("LienHolderSelectionName").IsRequired()
            Me.Property(Function(t) t.NumberOfTitles).HasColumnName("NumberOfTitles")
            ' TerminationDocumentId is stored in TermDocID, next to DocumentId in DocID.
            Me.Property(Function(t) t.TerminationDocumentId).HasColumnName("TermDocID")
            Me.Property(Function(t) t.ReceivedDate).HasColumnName("ReceivedDate")
            Me.Property(Function(t) t.IsMobileHome).HasColumnName("IsMobileHome")

        End Sub

    End Class

End Namespace
