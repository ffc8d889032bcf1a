' Maps the payment source entity onto the PaymentSources table for Entity Framework 6, fixing each
' property's column name, SQL type, length and nullability. Every setting is made in the
' constructor, so it is recorded when the map is built and takes effect once the map is added to a
' model builder's configurations. The DataAnnotations import is what lets
' Schema.DatabaseGeneratedOption resolve for the identity key.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class PaymentSourceEntityMap
        Inherits EntityTypeConfiguration(Of PaymentSourceEntity)

        ''' <summary>
        ''' The key is an identity column, so any Id set before insert is ignored and replaced by
        ''' the database value after saving.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.Id)

            ' Table & Column Mappings
            ToTable("PaymentSources")

            ' Properties
            [Property](Function(t) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
            ' AccountID is the only required column besides the key; every other column here is
            ' optional and therefore nullable.
            [Property](Function(t) t.AccountId).
                HasColumnName("AccountID").
                IsRequired().
                HasColumnType("int")
            [Property](Function(t) t.Type).
                HasColumnName("Type").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(16)
            ' Fixed-length nchar(20) pads shorter values with spaces, so a 16-character masked
            ' number reads back with four trailing spaces.
            [Property](Function(t) t.MaskedNumber).
                HasColumnName("MaskedNumber").
                IsOptional().
                IsFixedLength().
                HasColumnType("nchar").
                HasMaxLength(20)
            ' Expiration is kept as text of up to 10 characters rather than as a date, so its
            ' format is whatever the caller writes.
            [Property](Function(t) t.Expiration).
                HasColumnName("Expiration").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(10)
            [Property](Function(t) t.Valid).
                HasColumnName("Valid").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.Default).
                HasColumnName("Default").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.AuthNetPaymentProfileId).
                HasColumnName("AuthNetPaymentProfileID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.LastVerified).
                HasColumnName("LastVerified").
                IsOptional().
                HasColumnType("datetime")

        End Sub
    End Class
End Namespace
