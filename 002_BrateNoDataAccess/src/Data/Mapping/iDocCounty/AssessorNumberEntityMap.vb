' Maps AssessorNumberEntity onto the AssessorNumbers table, and each row gets a database-generated
' AssessorID.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class AssessorNumberEntityMap
        Inherits EntityTypeConfiguration(Of AssessorNumberEntity)

        Public Sub New()
            Me.ToTable("AssessorNumbers")
            Me.HasKey(Of Integer)(Function(x) x.AssessorId)
            Me.Property(Function(x) x.AssessorId).HasColumnName("AssessorID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' DocumentId is stored in column DocID, so raw SQL must use that name. It is an
            ' optional int, and AssessorNumber holds at most 20 varchar characters.
            Me.Property(Function(x) x.DocumentId).HasColumnName("DocID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.AssessorNumber).HasColumnName("AssessorNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
        End Sub
    End Class
End Namespace
