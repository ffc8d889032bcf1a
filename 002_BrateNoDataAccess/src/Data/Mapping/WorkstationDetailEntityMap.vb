' Configures how Entity Framework maps WorkstationDetailEntity onto the WorkstationDetails table.
' The constructor first sets the key and the per-property rules, then names the table and every
' column. Both passes add to the same configuration for each property, so their order does not
' matter and a property set in one pass keeps the other pass's settings. Required strings and
' maximum lengths are checked by EF validation before SaveChanges reaches the database, so a
' 26-character WorkstationName fails there.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class WorkstationDetailEntityMap
        Inherits EntityTypeConfiguration(Of WorkstationDetailEntity)

        <ExcludeFromCodeCoverage(UsedForConstant)>
        Public Sub New()
            ' The key is a Long and no DatabaseGeneratedOption is set here, so by EF convention
            ' the database generates it on insert.
            Me.HasKey(Of Long)(Function(t) t.ID)
            Me.Property(Function(t) t.WorkstationName).IsRequired().HasMaxLength(25)

            Me.Property(Function(t) t.WindowsUser).IsRequired().HasMaxLength(25)

            Me.Property(Function(t) t.OperatingSystem).IsRequired().HasMaxLength(100)

            Me.Property(Function(t) t.Memory).IsRequired().HasMaxLength(25)

            Me.Property(Function(t) t.CPU).IsRequired().HasMaxLength(250)

            Me.Property(Function(t) t.BrateNoVersion).IsRequired().HasMaxLength(15)

            Me.Property(Function(t) t.ScreenResolution).IsRequired().HasMaxLength(250)

            Me.Property(Function(t) t.CPUArchitechture).IsRequired().HasMaxLength(3)

            Me.Property(Function(t) t.ComputerDescription).IsRequired().HasMaxLength(150)

            Me.Property(Function(t) t.Domain).IsRequired().HasMaxLength(50)

            ' IsUnicode(False) makes MaxDotNet and ShellVersion non-Unicode columns, while the
            ' other strings here stay Unicode by default.
            Me.Property(Function(t) t.MaxDotNet).IsRequired().HasMaxLength(15).IsUnicode(False)

            Me.Property(Function(t) t.ShellVersion).IsRequired().HasMaxLength(15).IsUnicode(False)

            ' Computed means EF never writes FirstRunDateTime on insert or update and reads the
            ' database's value back after each save, so a value set in code is not stored.
            Me.Property(Function(t) t.FirstRunDateTime).HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Computed)


            Me.ToTable("WorkstationDetails")
            Me.Property(Function(t) t.ID).HasColumnName("ID")
            Me.Property(Function(t) t.WorkstationName).HasColumnName("WorkstationName")
            Me.Property(Function(t) t.WindowsUser).HasColumnName("WindowsUser")
            ' OperatingSystem is stored in column OS and BrateNoVersion in DPVersion, so raw SQL
            ' must use the column names.
            Me.Property(Function(t) t.OperatingSystem).HasColumnName("OS")
            Me.Property(Function(t) t.Memory).HasColumnName("Memory")
            Me.Property(Function(t) t.CPU).HasColumnName("CPU")
            ' IsInternetConnected and DateStamp get only a column name, so their nullability and
            ' size come from the entity's property types.
            Me.Property(Of Boolean)(Function(t) t.IsInternetConnected).HasColumnName("IsInternetConnected")
            Me.Property(Function(t) t.BrateNoVersion).HasColumnName("DPVersion")
            Me.Property(Function(t) t.FirstRunDateTime).HasColumnName("FirstRunDateTime")
            Me.Property(Function(t) t.DateStamp).HasColumnName("DateStamp")
            Me.Property(Function(t) t.ScreenResolution).HasColumnName("ScreenResolution")
            Me.Property(Function(t) t.CPUArchitechture).HasColumnName("CPUArchitechture")
            Me.Property(Function(t) t.ComputerDescription).HasColumnName("ComputerDescription")
            Me.Property(Function(t) t.Domain).HasColumnName("Domain")
            Me.Property(Function(t) t.MaxDotNet).HasColumnName("MaxDotNet")
            Me.Property(Function(t) t.ShellVersion).HasColumnName("ShellVersion")
        End Sub
    End Class
End Namespace
