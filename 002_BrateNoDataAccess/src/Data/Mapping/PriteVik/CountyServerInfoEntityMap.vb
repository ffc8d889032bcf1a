' Maps CountyServerInfoEntity to the CountyServerInfo table, setting each column's SQL type, name
' and length explicitly rather than relying on conventions. Every column is required, and every
' text column is stored as varchar rather than nvarchar. Id is a bigint identity that the database
' fills on insert.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    <ExcludeFromCodeCoverage>
    Public Class CountyServerInfoEntityMap
        Inherits EntityTypeConfiguration(Of CountyServerInfoEntity)

        Sub New()

            ' Primary Key
            Me.HasKey(Function(x As CountyServerInfoEntity) x.Id)

            ' Properties
            ' Table & Column Mappings

            Me.ToTable("CountyServerInfo")

            ' Identity means Entity Framework leaves Id out of inserts and reads the generated
            ' value back after saving. The bigint column type calls for a 64-bit Long property.
            Me.Property(Function(t As CountyServerInfoEntity) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("bigint").
                HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            Me.Property(Function(t As CountyServerInfoEntity) t.CountyId).
                HasColumnName("CountyID").
                IsRequired().
                HasColumnType("int")

            Me.Property(Function(t As CountyServerInfoEntity) t.SQLServerName).
                HasColumnName("SQLServerName").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(50)

            ' SQLServerVersion allows up to 350 characters, the widest column in this table.
            Me.Property(Function(t As CountyServerInfoEntity) t.SQLServerVersion).
                HasColumnName("SQLServerVersion").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(350)

            Me.Property(Function(t As CountyServerInfoEntity) t.OS).
                HasColumnName("OS").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(100)

            Me.Property(Function(t As CountyServerInfoEntity) t.DPServerVersion).
                HasColumnName("DPServerVersion").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(25)

            ' Memory, CPU and FreeDiskSpace are text columns, so any comparison or sort on them is
            ' by string, not by number.
            Me.Property(Function(t As CountyServerInfoEntity) t.Memory).
                HasColumnName("Memory").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(25)

            Me.Property(Function(t As CountyServerInfoEntity) t.CPU).
                HasColumnName("CPU").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(250)

            Me.Property(Function(t As CountyServerInfoEntity) t.FreeDiskSpace).
                HasColumnName("FreeDiskSpace").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(250)

            ' LastRunDateTime is stored in a column named DateStamp. The SQL datetime type accepts
            ' dates from 1753 onward, so a DateTime left at its default of year 1 fails on save.
            Me.Property(Function(t As CountyServerInfoEntity) t.LastRunDateTime).
                HasColumnName("DateStamp").
                IsRequired().
                HasColumnType("datetime")

            Me.Property(Function(t As CountyServerInfoEntity) t.ServerName).
                HasColumnName("ServerName").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(50)

            Me.Property(Function(t As CountyServerInfoEntity) t.ServerIP).
                HasColumnName("ServerIP").
                IsRequired().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)

        End Sub

    End Class

End Namespace
