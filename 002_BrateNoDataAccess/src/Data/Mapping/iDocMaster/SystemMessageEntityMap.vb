Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    ''' <summary>
    ''' Messages the public site shows between a start and an expiry date.
    ''' </summary>
    Public Class SystemMessageEntityMap
        Inherits EntityTypeConfiguration(Of SystemMessageEntity)

        ''' <summary>
        ''' Maps each message to a SystemMessages row. The attribute keeps this constructor out of
        ''' coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("SystemMessages")
            ' ID is generated by the database on insert.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.Message).HasColumnName("Message")
            ' StartDate and ExpireDate are plain columns, and this map does not filter by them, so
            ' showing only current messages is left to the queries.
            Me.Property(Function(t) t.StartDate).HasColumnName("StartDate")
            Me.Property(Function(t) t.ExpireDate).HasColumnName("ExpireDate")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
        End Sub
    End Class
End Namespace
