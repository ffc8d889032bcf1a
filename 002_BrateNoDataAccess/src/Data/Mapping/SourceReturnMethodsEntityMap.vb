' Maps SourceReturnMethodsEntity onto the SourceReturnMethods table, where each row pairs a source
' id with a return method id and that pair is the whole key.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Runtime.CompilerServices
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    Public Class SourceReturnMethodsEntityMap
        Inherits EntityTypeConfiguration(Of SourceReturnMethodsEntity)
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TriggerStatement)>
        Public Sub New()
            ' The anonymous type builds a composite key ordered SourceID then ReturnMethodID, so
            ' EF cannot track two entities with the same pair.
            HasKey(Function(t) New With {t.SourceID, t.ReturnMethodID})

            ToTable("SourceReturnMethods")
            Me.Property(Function(x) x.SourceID).HasColumnName("SourceID").IsRequired.HasColumnType("int")
            Me.Property(Function(x) x.ReturnMethodID).HasColumnName("ReturnMethodID").IsRequired.HasColumnType("int")
        End Sub

    End Class

End Namespace
