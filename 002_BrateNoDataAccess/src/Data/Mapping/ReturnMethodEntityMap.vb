Imports BrateNo.Common.Core.Attributes
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps ReturnMethodEntity to the ReturnMethods table, with an identity key, a required name
    ''' and two required flags.
    ''' </summary>
    Public Class ReturnMethodEntityMap
        Inherits EntityTypeConfiguration(Of ReturnMethodEntity)

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TriggerStatement)>
        Public Sub New()
            ' The order of these fluent calls does not matter, because all of them are recorded
            ' before the model is built.
            ToTable("ReturnMethods")

            HasKey(Function(x) x.ReturnMethodID)

            ' The database assigns ReturnMethodID, which SourceReturnMethods uses as half of its
            ' key.
            Me.Property(Function(x) x.ReturnMethodID).HasColumnName("ReturnMethodID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' A null name or one longer than 50 non-Unicode characters is rejected when saving.
            Me.Property(Function(x) x.ReturnMethodName).HasColumnName("ReturnMethodName").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' Both flags are required bit columns, so they can never be null in the table; False
            ' is stored as 0.
            Me.Property(Function(x) x.PrintBatchReturnLabel).HasColumnName("PrintBatchReturnLabel").IsRequired.HasColumnType("bit")
            Me.Property(Function(x) x.PrintReceiptReturnLabel).HasColumnName("PrintReceiptReturnLabel").IsRequired.HasColumnType("bit")
        End Sub

    End Class

End Namespace
