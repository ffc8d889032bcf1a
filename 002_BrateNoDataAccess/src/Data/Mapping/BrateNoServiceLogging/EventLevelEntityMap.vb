Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.BrateNoServiceLogging

Namespace Data.Mapping.BrateNoServiceLogging
    ''' <summary>
    ''' The levels a service log entry can have.
    ''' </summary>
    Public Class EventLevelEntityMap
        Inherits EntityTypeConfiguration(Of EventLevelEntity)

        ''' <summary>
        ''' Maps the level lookup to the EventLevels table. The service log map points each entry at
        ''' one of these rows through a required EventLevelID foreign key.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.EventLevelId)
            Me.ToTable("EventLevels")
            ' Identity leaves the number to the database on insert, and EF reads the new value
            ' back after SaveChanges.
            Me.Property(Function(t) t.EventLevelId).HasColumnName("EventLevelID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.Description).HasColumnName("Description")
        End Sub
    End Class
End Namespace
