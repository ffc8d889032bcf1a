' Tells Entity Framework how WorkflowFieldEntity is stored in the WorkflowFields table. The
' constructor sets FieldId as the key, caps four string properties at 50 or 25 characters and
' names each column; unlike the explicitly typed maps, it leaves column types and nullability to
' convention.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping

Public Class WorkflowFieldEntityMap
    Inherits EntityTypeConfiguration(Of WorkflowFieldEntity)

    <ExcludeFromCodeCoverage>
    Public Sub New()

        ' Primary Key
        Me.HasKey(Function(t) t.FieldId)

        ' Properties
        Me.Property(Function(t) t.FieldName).HasMaxLength(50)
        Me.Property(Function(t) t.FieldKey).HasMaxLength(25)
        Me.Property(Function(t) t.ControlName).HasMaxLength(50)
        Me.Property(Function(t) t.ParentControl).HasMaxLength(50)

        ' Table & Column Mappings
        Me.ToTable("WorkflowFields")
        Me.Property(Function(t) t.FieldId).HasColumnName("FieldId")
        Me.Property(Function(t) t.FieldName).HasColumnName("FieldName")
        Me.Property(Function(t) t.FieldKey).HasColumnName("FieldKey")
        Me.Property(Function(t) t.ControlName).HasColumnName("ControlName")
        Me.Property(Function(t) t.ParentControl).HasColumnName("ParentControl")
        ' These three properties get only a column name, so their SQL types and nullability follow
        ' from the property types.
        Me.Property(Function(t) t.MinAutoIndexConfidence).HasColumnName("MinAutoIndexConfidence")
        Me.Property(Function(t) t.IsContainer).HasColumnName("IsContainer")
        Me.Property(Function(t) t.AllowUserMaintenance).HasColumnName("AllowUserMaintenance")
    End Sub
End Class

End Namespace
