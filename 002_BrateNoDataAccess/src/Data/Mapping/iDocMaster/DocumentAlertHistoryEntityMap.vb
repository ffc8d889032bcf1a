' Maps sent document alerts to the DocumentAlertHistory table. Every column is required: the user
' and county IDs, the trigger text, the alert date, the document number, the department and the
' email address.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class DocumentAlertHistoryEntityMap
        Inherits EntityTypeConfiguration(Of DocumentAlertHistoryEntity)

        Public Sub New()
            ToTable("DocumentAlertHistory")
            HasKey(Function(x) x.DocumentAlertHistoryId)

            Me.Property(Function(x) x.DocumentAlertHistoryId).HasColumnName("DocumentAlertHistoryId").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.UserId).HasColumnName("UserId").IsRequired().HasColumnType("int")
            Me.Property(Function(x) x.CountyId).HasColumnName("CountyID").IsRequired().HasColumnType("int")
            ' TriggerCondition can hold up to 1500 non-Unicode characters, far more than any other
            ' text column in this table.
            Me.Property(Function(x) x.TriggerCondition).HasColumnName("TriggerCondition").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(1500)
            Me.Property(Function(x) x.AlertDate).HasColumnName("AlertDate").IsRequired().HasColumnType("datetime")
            ' DocNumber, Department and Email are capped at 20, 30 and 50 characters, so a
            ' 51-character email address does not fit its column.
            Me.Property(Function(x) x.DocNumber).HasColumnName("DocNumber").IsRequired().HasColumnType("varchar").HasMaxLength(20)
            Me.Property(Function(x) x.Department).HasColumnName("Department").IsRequired().HasColumnType("varchar").HasMaxLength(30)
            Me.Property(Function(x) x.Email).HasColumnName("Email").IsRequired().HasColumnType("varchar").HasMaxLength(50)
        End Sub

    End Class
End Namespace
