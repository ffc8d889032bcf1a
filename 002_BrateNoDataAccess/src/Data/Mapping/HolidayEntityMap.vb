' Maps the holiday entity to the Holidays table. It sets an identity key, a name of up to 30
' non-Unicode characters, and four nullable int columns for month, day, week and day of week.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class HolidayEntityMap : Inherits EntityTypeConfiguration(Of HolidayEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("Holidays")
        HasKey(Function(x) x.HolidayId)
        [Property](Function(x) x.HolidayId).HasColumnName("HolidayID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        [Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        ' All four date-part columns are optional, so any combination of them may be stored as
        ' null. The mapping sets no range on their values.
        [Property](Function(x) x.Month).HasColumnName("Month").IsOptional().HasColumnType("int")
        [Property](Function(x) x.Day).HasColumnName("Day").IsOptional().HasColumnType("int")
        [Property](Function(x) x.Week).HasColumnName("Week").IsOptional().HasColumnType("int")
        [Property](Function(x) x.DayOfWeek).HasColumnName("DayOfWeek").IsOptional().HasColumnType("int")
    End Sub
End Class
End Namespace
