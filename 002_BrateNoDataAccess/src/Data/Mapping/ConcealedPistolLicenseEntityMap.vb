' Describes to Entity Framework how ConcealedPistolLicenseEntity is stored in the
' ConcealedPistolLicenses table. The constructor first sets the key and the maximum lengths of the
' text properties. It then maps each property listed to a column of the same name. Each Property
' call for the same member adds to one configuration, so a length from the first section and a
' column name from the second both end up on that member. The calls only record settings, and they
' take effect when a DbModelBuilder builds the model from this configuration, so the two sections
' could swap order.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    ''' <summary>
    ''' Fluent configuration for one entity type; it keeps no state beyond the settings its
    ''' constructor records.
    ''' </summary>
    Public Class ConcealedPistolLicenseEntityMap
        Inherits EntityTypeConfiguration(Of ConcealedPistolLicenseEntity)

        ''' <summary>
        ''' Excluded from coverage; the constructor holds only declarative setup with no branches.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()
            ' The key must name the same property that the column section maps to
            ' ConcealedPistolLicenseId, since EF uses it to identify rows when tracking and
            ' updating.
            Me.HasKey(Function(t) t.ConcealedPistolLicenseId)

            ' Properties
            Me.Property(Function(t) t.FirstName) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.MiddleName) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.LastName) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Suffix) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.PreviousName) _
                .HasMaxLength(75)

            Me.Property(Function(t) t.DayPhone) _
                .HasMaxLength(15)

            Me.Property(Function(t) t.SSN) _
                .HasMaxLength(30)

            Me.Property(Function(t) t.DriverLicenseNumber) _
                .HasMaxLength(30)

            Me.Property(Function(t) t.PermitNumber) _
                .HasMaxLength(30)

            Me.Property(Function(t) t.ResidentAddress) _
                .HasMaxLength(200)

            Me.Property(Function(t) t.ResidentCity) _
                .HasMaxLength(75)

            Me.Property(Function(t) t.ResidentZip) _
                .HasMaxLength(15)

            Me.Property(Function(t) t.Race) _
                .HasMaxLength(20)

            ' Height is stored as text of at most five characters, not as a number.
            Me.Property(Function(t) t.Height) _
                .HasMaxLength(5)

            Me.Property(Function(t) t.EyeColor) _
                .HasMaxLength(10)

            Me.Property(Function(t) t.HairColor) _
                .HasMaxLength(10)

            ' Table & Column Mappings
            Me.ToTable("ConcealedPistolLicenses")

            ' These column names equal the property names, so they repeat what EF's naming
            ' convention would give. They also keep each column name fixed if a property is
            ' renamed.
            Me.Property(Function(t) t.ConcealedPistolLicenseId) _
                .HasColumnName("ConcealedPistolLicenseId")

            Me.Property(Function(t) t.Status) _
                .HasColumnName("Status")

            Me.Property(Function(t) t.FirstName) _
                .HasColumnName("FirstName")

            Me.Property(Function(t) t.MiddleName) _
                .HasColumnName("MiddleName")

            Me.Property(Function(t) t.LastName) _
                .HasColumnName("LastName")

            Me.Property(Function(t) t.Suffix) _
                .HasColumnName("Suffix")

            ' BirthDate and the other members here without a length get only a column name; their
            ' SQL type and nullability follow from their .NET types by convention.
            Me.Property(Function(t) t.BirthDate) _
                .HasColumnName("BirthDate")

            Me.Property(Function(t) t.PreviousName) _
                .HasColumnName("PreviousName")

            Me.Property(Function(t) t.DayPhone) _
                .HasColumnName("DayPhone")

            Me.Property(Function(t) t.SSN) _
                .HasColumnName("SSN")

            Me.Property(Function(t) t.DriverLicenseNumber) _
                .HasColumnName("DriverLicenseNumber")

            Me.Property(Function(t) t.PermitNumber) _
                .HasColumnName("PermitNumber")

            Me.Property(Function(t) t.ApplicationDate) _
                .HasColumnName("ApplicationDate")

            Me.Property(Function(t) t.GunBoardDate) _
                .HasColumnName("GunBoardDate")

            Me.Property(Function(t) t.IssueDate) _
                .HasColumnName("IssueDate")

            Me.Property(Function(t) t.ExpirationDate) _
                .HasColumnName("ExpirationDate")

            Me.Property(Function(t) t.SuspendedDate) _
                .HasColumnName("SuspendedDate")

            Me.Property(Function(t) t.DeniedDate) _
                .HasColumnName("DeniedDate")

            Me.Property(Function(t) t.Duplicate) _
                .HasColumnName("Duplicate")

            Me.Property(Function(t) t.Renewal) _
                .HasColumnName("Renewal")

            Me.Property(Function(t) t.ResidentAddress) _
                .HasColumnName("ResidentAddress")

            Me.Property(Function(t) t.ResidentCity) _
                .HasColumnName("ResidentCity")

            Me.Property(Function(t) t.ResidentZip) _
                .HasColumnName("ResidentZip")

            Me.Property(Function(t) t.Race) _
                .HasColumnName("Race")

            Me.Property(Function(t) t.Sex) _
                .HasColumnName("Sex")

            Me.Property(Function(t) t.Height) _
                .HasColumnName("Height")

            Me.Property(Function(t) t.Weight) _
                .HasColumnName("Weight")

            Me.Property(Function(t) t.EyeColor) _
                .HasColumnName("EyeColor")

            Me.Property(Function(t) t.HairColor) _
                .HasColumnName("HairColor")

            Me.Property(Function(t) t.DocID) _
                .HasColumnName("DocID")

            Me.Property(Function(t) t.PistolFreeZone) _
                .HasColumnName("PistolFreeZone")

        End Sub

    End Class

End Namespace
