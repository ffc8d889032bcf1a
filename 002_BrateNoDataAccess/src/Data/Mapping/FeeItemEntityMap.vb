Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The items of a fee structure: each a formula charged to a revenue account.
    ''' </summary>
    Public Class FeeItemEntityMap
        Inherits EntityTypeConfiguration(Of FeeItemEntity)

        ''' <summary>
        ''' Maps fee items to FeeItems. FeeStructureID is a plain column with no relationship
        ''' configured here, while the account link below is optional.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.FeeItemId)
            Me.ToTable("FeeItems")
            Me.Property(Function(t) t.FeeItemId).HasColumnName("FeeItemID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.FeeStructureId).HasColumnName("FeeStructureID")
            Me.Property(Function(t) t.AccountId).HasColumnName("AccountID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Formula).HasColumnName("Formula")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            Me.Property(Function(t) t.LabelCode).HasColumnName("LabelCode")
            Me.Property(Function(t) t.SeparateLineItem).HasColumnName("SeparateLineItem")
            Me.Property(Function(t) t.MortgageRegReport).HasColumnName("MortgageRegReport")
            ' Name, Formula and LabelCode are non-Unicode strings capped at 50, 200 and 10
            ' characters. A 201-character formula fails EF's save-time validation when that is
            ' enabled. Nothing here reads or checks what a formula says.
            Me.Property(Function(t) t.Name).IsUnicode(False).HasMaxLength(50)
            Me.Property(Function(t) t.Formula).IsUnicode(False).HasMaxLength(200)
            Me.Property(Function(t) t.LabelCode).IsUnicode(False).HasMaxLength(10)
            ' HasOptional lets AccountID be empty, so an item can exist with no account.
            ' WithMany() gives the account no collection of its items.
            Me.HasOptional(Function(t) t.AccountEntity).WithMany().HasForeignKey(Function(t) t.AccountId)
        End Sub
    End Class
End Namespace
