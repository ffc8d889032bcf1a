' Maps ServerInfoEntity to the ServerInfo table, keyed by ID. Apart from the key and DateStamp,
' every property is required. The text columns have length limits that run from 25 characters for
' BrateNoServerVersion up to 1000 for CPU. Most columns keep their property names and a few are
' renamed. The two image-directory properties carry constraints but no explicit column name.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities


Namespace Data.Mapping
    Public Class ServerInfoEntityMap
        Inherits EntityTypeConfiguration(Of ServerInfoEntity)

#Region " Constructors "

        <Common.Core.Attributes.ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ID)

            Me.Property(Function(t) t.SQLServerName) _
                .IsRequired() _
                .HasMaxLength(250)

            Me.Property(Function(t) t.SQLServerVersion) _
                .IsRequired() _
                .HasMaxLength(500)

            Me.Property(Function(t) t.OperatingSystem) _
                .IsRequired() _
                .HasMaxLength(250)

            ' BrateNoServerVersion allows only 25 characters, the shortest limit in this table.
            Me.Property(Function(t) t.BrateNoServerVersion) _
                .IsRequired() _
                .HasMaxLength(25)

            Me.Property(Function(t) t.Memory) _
                .IsRequired() _
                .HasMaxLength(250)

            ' CPU has the largest limit here, at 1000 characters.
            Me.Property(Function(t) t.CPU) _
                .IsRequired() _
                .HasMaxLength(1000)

            Me.Property(Function(t) t.FreeDiskSpace) _
                .IsRequired() _
                .HasMaxLength(250)

            Me.Property(Function(t) t.ServerName) _
                .IsRequired() _
                .HasMaxLength(100)

            Me.Property(Function(t) t.ServerIPAddress) _
                .IsRequired() _
                .HasMaxLength(250)

            Me.Property(Function(t) t.ImagesDirectorySpaceUsed) _
                .IsRequired() _
                .HasMaxLength(100)

            ' NumberOfTIFFFilesInImageDirectory and ImagesDirectorySpaceUsed get no HasColumnName
            ' call below. Entity Framework therefore names their columns after the properties by
            ' convention.
            Me.Property(Function(t) t.NumberOfTIFFFilesInImageDirectory) _
                .IsRequired()

            Me.ToTable("ServerInfo")
            Me.Property(Function(t) t.ID).HasColumnName("ID")
            Me.Property(Function(t) t.SQLServerName).HasColumnName("SQLServerName")
            Me.Property(Function(t) t.SQLServerVersion).HasColumnName("SQLServerVersion")
            ' Three properties map to columns with different names: OperatingSystem to OS,
            ' BrateNoServerVersion to DPServerVersion and ServerIPAddress to ServerIP. Renaming a
            ' column means changing it here too.
            Me.Property(Function(t) t.OperatingSystem).HasColumnName("OS")
            Me.Property(Function(t) t.BrateNoServerVersion).HasColumnName("DPServerVersion")
            Me.Property(Function(t) t.Memory).HasColumnName("Memory")
            Me.Property(Function(t) t.CPU).HasColumnName("CPU")
            Me.Property(Function(t) t.FreeDiskSpace).HasColumnName("FreeDiskSpace")
            ' Apart from the key, DateStamp is the only property in this map with no required or
            ' length setting.
            Me.Property(Function(t) t.DateStamp).HasColumnName("DateStamp")
            Me.Property(Function(t) t.ServerName).HasColumnName("ServerName")
            Me.Property(Function(t) t.ServerIPAddress).HasColumnName("ServerIP")
        End Sub

#End Region

    End Class
End Namespace
