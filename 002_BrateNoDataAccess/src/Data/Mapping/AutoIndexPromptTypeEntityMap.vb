' Maps AutoIndexPromptTypeEntity to the AutoIndexPromptTypes table. AutoIndexPromptEntityMap uses
' this table, through PromptTypeID, as the required parent of every prompt. The four text columns
' carry only length limits: 255 for Prompt and 75 for each of the others.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration

Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class AutoIndexPromptTypeEntityMap
        Inherits EntityTypeConfiguration(Of AutoIndexPromptTypeEntity)

        ''' <summary>
        ''' The constructor turns off database generation for PromptTypeID, so each new type must be
        ''' inserted with its id already set. Two types with the same id collide on the primary key
        ''' when saved.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AutoIndexPromptTypeEntity) t.PromptTypeID)

            ' Properties
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.PromptTypeID).HasDatabaseGeneratedOption(
                DatabaseGeneratedOption.None)
            ' Text longer than these limits fails validation when saved.
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.Prompt).HasMaxLength(255)
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.DialogForm).HasMaxLength(75)
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.Title).HasMaxLength(75)
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.AlertControl).HasMaxLength(75)

            ' Table & Column Mappings
            Me.ToTable("AutoIndexPromptTypes")
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.PromptTypeID).HasColumnName("PromptTypeID")
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.Prompt).HasColumnName("Prompt")
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.DialogForm).HasColumnName("DialogForm")
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.Title).HasColumnName("Title")
            Me.Property(Function(t As AutoIndexPromptTypeEntity) t.AlertControl).HasColumnName("AlertControl")

        End Sub

    End Class

End Namespace
