' Maps API user accounts to the APIUsers table. Each row has a required username of up to 150
' characters, an optional entity name and password, and a required search flag.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class ApiUserEntityMap
        Inherits EntityTypeConfiguration(Of APIUserEntity)

        Public Sub New()
            ToTable("APIUsers")
            HasKey(Function(x) x.Id)

            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.Entity).HasColumnName("Entity").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(200)
            Me.Property(Function(x) x.Username).HasColumnName("Username").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
            Me.Property(Function(x) x.Password).HasColumnName("Password").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' bit maps to a Boolean. Because the column is required, SearchAPI always holds True
            ' or False and never NULL.
            Me.Property(Function(x) x.SearchApi).HasColumnName("SearchAPI").IsRequired().HasColumnType("bit")
        End Sub

    End Class
End Namespace
