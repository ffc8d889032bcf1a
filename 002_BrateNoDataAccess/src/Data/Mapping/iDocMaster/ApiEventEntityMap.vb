' Maps API event log entries to the APIEvents table, fixing column names, SQL types, lengths and
' nullability. Only the ID and the event time are required; every other column may be NULL.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class ApiEventEntityMap
        Inherits EntityTypeConfiguration(Of APIEventEntity)
        Public Sub New()
            ToTable("APIEvents")
            HasKey(Function(x) x.Id)

            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.EventTime).HasColumnName("EventTime").IsRequired().HasColumnType("datetime")
            ' char(10) is fixed-length, so SQL Server pads shorter values with spaces. For
            ' example, "abc" is read back as "abc" followed by seven spaces, and comparisons in
            ' code have to allow for that padding.
            Me.Property(Function(x) x.AccessKey).HasColumnName("AccessKey").IsOptional().IsFixedLength().IsUnicode(False).HasColumnType("char").HasMaxLength(10)
            ' Fifteen characters is exactly the length of a dotted IPv4 address such as
            ' 255.255.255.255.
            Me.Property(Function(x) x.IpAddress).HasColumnName("IPAddress").IsOptional().IsFixedLength().IsUnicode(False).HasColumnType("char").HasMaxLength(15)
            ' QueryString is the only Unicode column in this table (nvarchar, up to 512
            ' characters).
            Me.Property(Function(x) x.QueryString).HasColumnName("QueryString").IsOptional().HasColumnType("nvarchar").HasMaxLength(512)
            Me.Property(Function(x) x.UpdateTime).HasColumnName("UpdateTime").IsOptional().HasColumnType("datetime")
            Me.Property(Function(x) x.ApiUserId).HasColumnName("APIUserID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.CountyKey).HasColumnName("CountyKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(32)

        End Sub
    End Class
End Namespace
