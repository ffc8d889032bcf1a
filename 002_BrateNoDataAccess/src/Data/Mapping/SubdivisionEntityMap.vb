' Tells Entity Framework 6 how SubdivisionEntity maps onto the Subdivisions table. SubdivisionId
' is the key, six text properties get length limits, and each property gets a column name. Two
' properties are stored under different names: Name in SubdivisionName and Code in SubCode.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' SubdivisionEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    08/12/2016
    ''' </remarks>
    Public Class SubdivisionEntityMap
        Inherits EntityTypeConfiguration(Of SubdivisionEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.SubdivisionId)

            ' Properties
            Me.Property(Function(t) t.Name).
                HasMaxLength(70)

            Me.Property(Function(t) t.Code).
                HasMaxLength(10)

            Me.Property(Function(t) t.Twp).
                HasMaxLength(5)

            Me.Property(Function(t) t.Rge).
                HasMaxLength(5)

            ' Sec allows only two characters, while Twp and Rge above allow five. A
            ' three-character Sec fails validation on SaveChanges.
            Me.Property(Function(t) t.Sec).
                HasMaxLength(2)

            Me.Property(Function(t) t.Description).
                HasMaxLength(50)

            ' Table & Column Mappings
            ToTable("Subdivisions")
            Me.Property(Function(t) t.SubdivisionId).HasColumnName("SubdivisionID")
            Me.Property(Function(t) t.CityId).HasColumnName("CityID")
            ' Name and Code do not match their columns, so a lookup by column name must use
            ' SubdivisionName and SubCode.
            Me.Property(Function(t) t.Name).HasColumnName("SubdivisionName")
            Me.Property(Function(t) t.Code).HasColumnName("SubCode")
            Me.Property(Function(t) t.Twp).HasColumnName("Twp")
            Me.Property(Function(t) t.Rge).HasColumnName("Rge")
            Me.Property(Function(t) t.Sec).HasColumnName("Sec")
            ' Condo, JurisdictionId and Notes get only a column name here and no length limit.
            Me.Property(Function(t) t.Condo).HasColumnName("Condo")
            Me.Property(Function(t) t.JurisdictionId).HasColumnName("JurisdictionID")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")

        End Sub

    End Class

End Namespace
