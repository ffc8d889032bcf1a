' Maps ERecordingEntity to the eRecording table, linking an identity key to an optional document
' id and an optional document GUID stored as text.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps the ERecording Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class ERecordingEntityMap : Inherits EntityTypeConfiguration(Of ERecordingEntity)

        ''' <summary>
        ''' Coverage exclusion with the project's reason value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.StraightFurwardMapping)>
        Public Sub New()

            ' Table Mapping
            Me.ToTable("eRecording")

            ' Primary Key
            Me.HasKey(Function(x) x.ERecordingId)

            ' Properties
            Me.Property(Function(x) x.ERecordingId) _
                .HasColumnName("eRecordingID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            ' Property DocumentID maps to column DocID.
            Me.Property(Function(x) x.DocumentID) _
                .HasColumnName("DocID") _
                .IsOptional() _
                .HasColumnType("int")

            ' char(36) fits a GUID in its standard hyphenated text form, 32 hex digits plus 4
            ' hyphens. Because the column is fixed-length, SQL Server pads shorter values with
            ' spaces.
            Me.Property(Function(x) x.DocumentGUID) _
                .HasColumnName("DocGUID") _
                .IsOptional() _
                .IsFixedLength() _
                .IsUnicode(False) _
                .HasColumnType("char") _
                .HasMaxLength(36)

        End Sub

    End Class

End Namespace
