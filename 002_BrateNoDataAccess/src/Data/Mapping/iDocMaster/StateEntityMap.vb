' Maps the state entity onto the States table for Entity Framework 6. Unlike the other maps, the
' StateID key uses DatabaseGeneratedOption.None, so the caller must set StateId before insert, and
' two new states with the same value conflict on the key.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class StateEntityMap
        Inherits EntityTypeConfiguration(Of StateEntity)

        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.StateId)

            ' Table & Column Mappings
            ToTable("States")

            ' Properties
            [Property](Function(t) t.StateId).
                HasColumnName("StateID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.None)
            ' varchar(2) holds at most two non-Unicode characters, enough for a two-letter
            ' abbreviation.
            [Property](Function(t) t.Abbreviation).
                HasColumnName("Abbreviation").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(2)
            [Property](Function(t) t.Name).
                HasColumnName("Name").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(50)
            ' Active is required; an unset Boolean property is saved as 0, so new states are
            ' inactive unless set.
            [Property](Function(t) t.Active).
                HasColumnName("Active").
                IsRequired().
                HasColumnType("bit")

        End Sub
    End Class
End Namespace
