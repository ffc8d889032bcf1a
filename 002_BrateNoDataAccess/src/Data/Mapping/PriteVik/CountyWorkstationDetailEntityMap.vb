' Maps CountyWorkstationDetailEntity to the CountyWorkstationDetails table, with an explicit SQL
' type, name and length for each column. The columns up to LastRunDateTime are marked required.
' ScreenResolution and the columns after it have no IsRequired call; they are strings, as
' HasMaxLength shows, so they accept null. Text columns are varchar rather than nvarchar, and Id
' is a bigint identity generated by the database.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    Public Class CountyWorkstationDetailEntityMap
        Inherits EntityTypeConfiguration(Of CountyWorkstationDetailEntity)

        <ExcludeFromCodeCoverage>
        Sub New()

            ' Primary Key
            Me.HasKey(Function(x As CountyWorkstationDetailEntity) x.Id)

            ' Properties
            ' Table & Column Mappings

            Me.ToTable("CountyWorkstationDetails")

            ' Entity Framework leaves Id out of inserts and reads the identity value back after
            ' saving.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("bigint").
                HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.CountyId).
                HasColumnName("CountyID").
                IsRequired().
                HasColumnType("int")

            ' WorkstationName and WindowsUser are capped at 25 characters, so a 26-character value
            ' is rejected on save.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.WorkstationName).
                HasColumnName("WorkstationName").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(25)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.WindowsUser).
                HasColumnName("WindowsUser").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(25)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.OS).
                HasColumnName("OS").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(100)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.Memory).
                HasColumnName("Memory").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(25)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.CPU).
                HasColumnName("CPU").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(250)

            ' bit maps to a Boolean property, so IsInternetConnected is stored as 0 or 1 and,
            ' being required, is never null.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.IsInternetConnected).
                HasColumnName("IsInternetConnected").
                IsRequired().
                HasColumnType("bit")

            ' Fifteen characters hold a four-part version such as 10.0.19041.1234 exactly; a
            ' longer version string does not fit.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.DPVersion).
                HasColumnName("DPVersion").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)

            ' Both timestamps use SQL datetime, whose range starts in 1753, so a DateTime left at
            ' its default of year 1 cannot be saved.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.FirstRunDateTime) _
                .HasColumnName("FirstRunDateTime").
                IsRequired().
                HasColumnType("datetime")

            ' LastRunDateTime is stored under the column name DateStamp, the same mapping used in
            ' CountyServerInfoEntityMap.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.LastRunDateTime).
                HasColumnName("DateStamp").
                IsRequired().
                HasColumnType("datetime")

            ' No IsRequired is called from here down, so ScreenResolution and the string columns
            ' after it may be null. This includes CPUArchitechture, which holds at most three
            ' characters.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.ScreenResolution).
                HasColumnName("ScreenResolution").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(250)
            ' so nullable fields
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.CPUArchitechture).
                HasColumnName("CPUArchitechture").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(3)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.ComputerDescription).
                HasColumnName("ComputerDescription").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(150)

            ' Domain allows 255 characters, the longest text column in this table.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.Domain).
                HasColumnName("Domain").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(255)

            ' MaxDotNet and ShellVersion share the 15-character limit used for DPVersion.
            Me.Property(Function(t As CountyWorkstationDetailEntity) t.MaxDotNet).
                HasColumnName("MaxDotNet").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)

            Me.Property(Function(t As CountyWorkstationDetailEntity) t.ShellVersion).
                HasColumnName("ShellVersion").
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)

        End Sub

    End Class

End Namespace
