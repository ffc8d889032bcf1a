Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    ''' <summary>
    ''' The products a public-site subscription definition sells, with their price.
    ''' </summary>
    Public Class SubscriptionProductEntityMap
        Inherits EntityTypeConfiguration(Of SubscriptionProductEntity)

        ''' <summary>
        ''' Maps each product a subscription definition sells to a SubscriptionProducts row. The
        ''' attribute keeps this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("SubscriptionProducts")
            ' ID is generated by the database on insert.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' SubscriptionDefinitionId is a plain column, with no relationship configured here.
            Me.Property(Function(t) t.SubscriptionDefinitionId).HasColumnName("SubscriptionDefinitionID")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
            Me.Property(Function(t) t.Price).HasColumnName("Price")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.ReportName).HasColumnName("ReportName")
            Me.Property(Function(t) t.Sort).HasColumnName("Sort")
            ' Price is mapped twice, its name above and its type here. The money type keeps four
            ' decimal places, so 9.99 is stored as 9.9900.
            Me.Property(Function(t) t.Price).HasColumnType("money")
        End Sub
    End Class
End Namespace
