' Maps UserSessionEntity onto the UserSessions table. Its SessionID key has the same int type as
' the required SessionID in Activities, and each session requires a UserID int.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class UserSessionEntityMap
        Inherits EntityTypeConfiguration(Of UserSessionEntity)

        Public Sub New()
            Me.ToTable("UserSessions")
            Me.HasKey(Of Integer)(Function(x) x.SessionId)
            Me.Property(Function(x) x.SessionId).HasColumnName("SessionID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.IpAddress).HasColumnName("IPAddress").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' Started and Ended are both optional datetime columns, so a row can be saved before
            ' Ended is known.
            Me.Property(Function(x) x.Started).HasColumnName("Started").IsOptional().HasColumnType("datetime")
            Me.Property(Function(x) x.Ended).HasColumnName("Ended").IsOptional().HasColumnType("datetime")
        End Sub
    End Class
End Namespace
