' Maps document alert notification entities onto the DocumentAlertEmailHistory table. Each row
' holds a customer key, a start time, an optional end time, a number of emails sent, a success
' flag and an optional message.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    Public Class DocumentAlertNotificationEntityMap
        Inherits EntityTypeConfiguration(Of DocumentAlertNotificationEntity)
        Public Sub New()

            ToTable("DocumentAlertEmailHistory")
            HasKey(Function(x) x.DocumentAlertEmailHistoryID)

            ' The database assigns the key on insert, and Entity Framework reads it back after
            ' saving.
            [Property](Function(x) x.DocumentAlertEmailHistoryID).HasColumnName("DocumentAlertEmailHistoryID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' CustomerKey must be non-null, but no length cap is set, so Entity Framework does not
            ' check its length before saving.
            [Property](Function(x) x.CustomerKey).HasColumnName("CustomerKey").IsRequired().HasColumnType("varchar")
            [Property](Function(x) x.NumberOfEmailsSent).HasColumnName("NumberOfEmailsSent").IsRequired().HasColumnType("int")
            [Property](Function(x) x.StartTime).HasColumnName("StartTime").IsRequired().HasColumnType("datetime")
            [Property](Function(x) x.EndTime).HasColumnName("EndTime").IsOptional().HasColumnType("datetime")
            [Property](Function(x) x.Success).HasColumnName("Success").IsRequired().HasColumnType("bit")
            [Property](Function(x) x.Message).HasColumnName("Message").IsOptional().HasColumnType("varchar")
        End Sub
    End Class
End Namespace
