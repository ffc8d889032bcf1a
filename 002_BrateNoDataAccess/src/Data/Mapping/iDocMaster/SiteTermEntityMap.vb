' Maps the site term entity onto the SiteTerms table for Entity Framework 6, keyed by an identity
' ID, with Type, CountyID, Terms and EffectiveDate all optional.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class SiteTermEntityMap
        Inherits EntityTypeConfiguration(Of SiteTermEntity)

        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.Id)

            ' Table & Column Mappings
            ToTable("SiteTerms")

            ' Properties
            [Property](Function(t) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
            [Property](Function(t) t.Type).
                HasColumnName("Type").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.CountyId).
                HasColumnName("CountyID").
                IsOptional().
                HasColumnType("int")
            ' Terms is Unicode nvarchar with no maximum length configured, unlike every other
            ' string column in these maps.
            [Property](Function(t) t.Terms).
                HasColumnName("Terms").
                IsOptional().
                HasColumnType("nvarchar")
            ' The SQL date type keeps no time of day, so a value saved with a time such as 14:30
            ' reads back at midnight.
            [Property](Function(t) t.EffectiveDate).
                HasColumnName("EffectiveDate").
                IsOptional().
                HasColumnType("date")

        End Sub
    End Class
End Namespace
