Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.BrateNoServiceLogging

Namespace Data.Mapping.BrateNoServiceLogging
    ''' <summary>
    ''' What the services logged: which county and call, at which level, the message or exception,
    ''' for which user and when. Its table is named apart from the program's own EventLog, which
    ''' lives in the same database file here.
    ''' </summary>
    Public Class EventLogEntityMap
        Inherits EntityTypeConfiguration(Of EventLogEntity)

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.EventLogId)
            Me.ToTable("ServiceEventLogs")
            Me.Property(Function(t) t.EventLogId).HasColumnName("EventLogID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CountyDatabase).HasColumnName("CountyDatabase")
            Me.Property(Function(t) t.CountyKey).HasColumnName("CountyKey")
            Me.Property(Function(t) t.EventLevelId).HasColumnName("EventLevelID")
            Me.Property(Function(t) t.Exception).HasColumnName("Exception")
            Me.Property(Function(t) t.StackTrace).HasColumnName("StackTrace")
            Me.Property(Function(t) t.Service).HasColumnName("Service")
            Me.Property(Function(t) t.Endpoint).HasColumnName("Endpoint")
            Me.Property(Function(t) t.Method).HasColumnName("Method")
            Me.Property(Function(t) t.Message).HasColumnName("Message")
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.Username).HasColumnName("Username")
            Me.Property(Function(t) t.Datestamp).HasColumnName("Datestamp")
            Me.HasRequired(Function(t) t.EventLevelEntity).WithMany().HasForeignKey(Function(t) t.EventLevelId)
        End Sub
    End Class
End Namespace
