' Tells Entity Framework 6 how TitleEventLogEntity maps onto the TitlesEventLog table. EntryId is
' the key, four text properties get length limits, and each property gets a column name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' TitleEventLogEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    06/20/2023
    ''' </remarks>
    Public Class TitleEventLogEntityMap
        Inherits EntityTypeConfiguration(Of TitleEventLogEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.EntryId)

            ' Properties
            Me.Property(Function(t) t.Title).
                HasMaxLength(50)
            Me.Property(Function(t) t.Details).
                HasMaxLength(255)
            Me.Property(Function(t) t.Workstation).
                HasMaxLength(50)
            Me.Property(Function(t) t.ActionType).
                HasMaxLength(25)


            ' Table & Column Mappings
            ToTable("TitlesEventLog")
            Me.Property(Function(t) t.EntryId).HasColumnName("EntryID")
            Me.Property(Function(t) t.Title).HasColumnName("Title")
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            ' EventDateTime and EntryDateTime are two separate timestamps stored in separate
            ' columns. Neither gets any extra rule in this class.
            Me.Property(Function(t) t.EventDateTime).HasColumnName("EventDateTime")
            Me.Property(Function(t) t.Details).HasColumnName("Details")
            Me.Property(Function(t) t.TitleId).HasColumnName("TitleID")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
            Me.Property(Function(t) t.EntryDateTime).HasColumnName("EntryDateTime")
            Me.Property(Function(t) t.ActionType).HasColumnName("ActionType")

        End Sub

    End Class

End Namespace
