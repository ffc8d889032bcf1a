' Maps historical index sync history entities onto the HistoricalIndexSyncHistory table. Each row
' records a customer ID, counts of records and images added, updated and deleted, an error count,
' start and end times, completion and manual flags, and an optional general error message.
Imports BrateNo.Common.Entities.PriteVik
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema


Namespace Data.Mapping.PriteVik
    Public Class HistoricalIndexSyncHistoryEntityMap
        Inherits EntityTypeConfiguration(Of HistoricalIndexSyncHistoryEntity)
        Public Sub New()

            ToTable("HistoricalIndexSyncHistory")
            HasKey(Function(x) x.HistoricalIndexSyncHistoryID)

            ' The database generates the key on insert, and Entity Framework reads it back after
            ' saving.
            [Property](Function(x) x.HistoricalIndexSyncHistoryID).HasColumnName("HistoricalIndexSyncHistoryID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' CustomerID is a plain required column; no relationship to a customer entity is
            ' configured here.
            [Property](Function(x) x.CustomerID).HasColumnName("CustomerID").IsRequired().HasColumnType("int")
            [Property](Function(x) x.RecordsAdded).HasColumnName("RecordsAdded").IsRequired().HasColumnType("int")
            [Property](Function(x) x.RecordsUpdated).HasColumnName("RecordsUpdated").IsRequired().HasColumnType("int")
            [Property](Function(x) x.RecordsDeleted).HasColumnName("RecordsDeleted").IsRequired().HasColumnType("int")
            [Property](Function(x) x.ImagesAdded).HasColumnName("ImagesAdded").IsRequired().HasColumnType("int")
            [Property](Function(x) x.ImagesUpdated).HasColumnName("ImagesUpdated").IsRequired().HasColumnType("int")
            [Property](Function(x) x.ImagesDeleted).HasColumnName("ImagesDeleted").IsRequired().HasColumnType("int")
            [Property](Function(x) x.Errors).HasColumnName("Errors").IsRequired().HasColumnType("int")
            [Property](Function(x) x.StartTime).HasColumnName("StartTime").IsRequired().HasColumnType("datetime")
            ' With neither IsRequired nor IsOptional set, nullability follows the property type,
            ' so EndTime is nullable only if the entity declares it as a nullable date.
            [Property](Function(x) x.EndTime).HasColumnName("EndTime").HasColumnType("datetime")
            [Property](Function(x) x.Completed).HasColumnName("Completed").IsRequired().HasColumnType("bit")
            ' No length cap is set, and a String is optional by default, so the message may be
            ' null.
            [Property](Function(x) x.GeneralErrorMessage).HasColumnName("GeneralErrorMessage").IsUnicode(False).HasColumnType("varchar")
            [Property](Function(x) x.Manual).HasColumnName("Manual").IsRequired().HasColumnType("bit")
        End Sub
    End Class
End Namespace
