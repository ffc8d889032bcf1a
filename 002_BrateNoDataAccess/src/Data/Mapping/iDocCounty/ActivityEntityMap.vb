' Maps ActivityEntity onto the Activities table. It has a database-generated ActivityID, a
' required SessionID int of the same type as the UserSessions key, and a required Type int.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class ActivityEntityMap
        Inherits EntityTypeConfiguration(Of ActivityEntity)

        Public Sub New()
            Me.ToTable("Activities")
            Me.HasKey(Of Integer)(Function(x) x.ActivityId)
            Me.Property(Function(x) x.ActivityId).HasColumnName("ActivityID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.SessionId).HasColumnName("SessionID").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.Type).HasColumnName("Type").IsRequired().HasColumnType("int")
            ' PrintedOn is a nullable SQL datetime. That type rounds to about 3 ms and starts at
            ' 1753, so stored times can differ slightly from the ones saved.
            Me.Property(Function(x) x.PrintedOn).HasColumnName("PrintedOn").IsOptional().HasColumnType("datetime")
            Me.Property(Function(x) x.DocNumber).HasColumnName("DocNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        End Sub
    End Class
End Namespace
