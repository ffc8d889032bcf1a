' Maps the marital status entity to the MaritalStatus table with a key assigned by the caller and
' a required non-Unicode status of at most 20 characters.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class MaritalStatusEntityMap
    Inherits EntityTypeConfiguration(Of MaritalStatusEntity)

    <ExcludeFromCodeCoverage>
    Public Sub New()
        HasKey(Function(t) t.MaritalStatusID)
        [Property](Function(t) t.MaritalStatusID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        [Property](Function(t) t.Status).IsRequired().HasMaxLength(20)

        ' The repeated Property calls refine the same configuration. Status keeps its 20-character
        ' limit from above and also becomes non-Unicode.
        ToTable("MaritalStatus")
        [Property](Function(t) t.MaritalStatusID).HasColumnName("MaritalStatusID")
        [Property](Function(t) t.Status).HasColumnName("Status").IsUnicode(False).IsRequired()
    End Sub
End Class
End Namespace
