' Maps ErrorLogEntity to the ErrorLogs table, setting the name, SQL type and nullability of each
' column of a logged exception. The key is declared before the table name, which works because EF
' applies all recorded settings together when it builds the model.
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    ''' <summary>
    ''' Maps the ErrorLog Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class ErrorLogEntityMap
        Inherits EntityTypeConfiguration(Of ErrorLogEntity)

        ''' <summary>
        ''' Excluded from coverage; the body is only fluent configuration.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()

            'declare Primary Key here
            Me.HasKey(Function(t) t.ErrorLogId)

            ' Table & Column Mappings
            Me.ToTable("ErrorLogs")

            ' The database assigns these ids, and bigint gives them a wider range than int.
            Me.Property(Function(t) t.ErrorLogId) _
                .HasColumnName("ErrorLogId") _
                .IsRequired() _
                .HasColumnType("bigint") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            ' User names longer than 20 characters do not fit this required column.
            Me.Property(Function(t) t.UserName) _
                .HasColumnName("UserName") _
                .IsRequired() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(20)

            ' The length is written into the type name varchar(MAX) instead of set with
            ' HasMaxLength, giving an unbounded non-Unicode column.
            Me.Property(Function(t) t.StackTrace) _
                .HasColumnName("StackTrace") _
                .IsRequired() _
                .IsUnicode(False) _
                .HasColumnType("varchar(MAX)")

            Me.Property(Function(t) t.DateStamp) _
                .HasColumnName("DateStamp") _
                .IsRequired() _
                .HasColumnType("datetime")

            ' No IsRequired call here, so the workstation may be null.
            Me.Property(Function(t) t.Workstation) _
                .HasColumnName("Workstation") _
                .HasColumnType("varchar")

            Me.Property(Function(t) t.ExceptionType) _
                .HasColumnName("ExceptionType") _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(1024) _
                .IsRequired()

            Me.Property(Function(t) t.ExceptionMessage) _
                .HasColumnName("ExceptionMessage") _
                .IsUnicode(False) _
                .HasColumnType("varchar(MAX)") _
                .IsRequired()

            ' Non-nullable bit, so every row must record whether an email was sent.
            Me.Property(Function(t) t.EmailSent) _
                .HasColumnName("EmailSent") _
                .HasColumnType("bit") _
                .IsRequired()


        End Sub

    End Class

End Namespace
