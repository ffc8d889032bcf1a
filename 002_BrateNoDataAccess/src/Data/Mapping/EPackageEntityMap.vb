' Maps EPackageEntity to the ePackage table and configures its one-to-many link to ContactPoints.
' A first section sets lengths, types and requiredness, and a later one names the columns; both
' add to the same property configurations. WithRequired means each contact point must belong to a
' package, and its EPackageID is the foreign key that points back.
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    ''' <summary>
    ''' Maps the EPackage Entity to attributes for the corresponding table and columns in the MSSql DB.
    ''' </summary>
    Public Class EPackageEntityMap
        Inherits EntityTypeConfiguration(Of EPackageEntity)

        ''' <summary>
        ''' Excluded from coverage; the body is only fluent configuration.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()

            'declare Primary Key here
            Me.HasKey(Function(t) t.EPackageID)

            ' Properties
            Me.Property(Function(t) t.PackageNumber) _
                .IsRequired().HasMaxLength(150)

            ' String properties here that have no IsRequired call accept null; only their maximum
            ' length is constrained.
            Me.Property(Function(t) t.SubmitterName).HasMaxLength(50)

            Me.Property(Function(t) t.XMLRelativePath) _
                .HasMaxLength(250)

            Me.Property(Function(t) t.XMLFileName).HasMaxLength(150)

            Me.Property(Function(t) t.ContactName).HasMaxLength(50)

            Me.Property(Function(t) t.ContactType).HasMaxLength(25)

            Me.Property(Function(t) t.ContactValue).HasMaxLength(50)

            ' Unlike the other string columns, this one is fixed as non-Unicode varchar and made
            ' non-nullable, so saving an entity with Nothing in it fails.
            Me.Property(Function(t) t.GovToGovePackageFileName).HasMaxLength(100).IsUnicode(False).HasColumnType("varchar").IsRequired() ' Per GC21:479: Making this required

            ' Both flags are non-nullable bit columns.
            Me.Property(Function(t) t.IsGovToGov).HasColumnType("bit").IsRequired()

            Me.Property(Function(t) t.IsUsingRedesign).HasColumnType("bit").IsRequired()

            ' Table & Column Mappings
            Me.ToTable("ePackage")

            Me.Property(Function(t) t.EPackageID) _
                .HasColumnName("ePackageID")

            Me.Property(Function(t) t.EVendorID) _
                .HasColumnName("eVendorID")

            Me.Property(Function(t) t.StatusID) _
                .HasColumnName("StatusID")

            Me.Property(Function(t) t.PackageNumber) _
                .HasColumnName("PackageNumber")

            Me.Property(Function(t) t.SubmitterName) _
                .HasColumnName("SubmitterName")

            Me.Property(Function(t) t.DateTimeReceived) _
                .HasColumnName("DateTimeReceived")

            Me.Property(Function(t) t.XMLRelativePath) _
                .HasColumnName("XMLRelativePath")

            Me.Property(Function(t) t.XMLFileName) _
                .HasColumnName("XMLFileName")

            Me.Property(Function(t) t.WorkflowTaskID) _
                .HasColumnName("WorkflowTaskID")

            Me.Property(Function(t) t.ContactName) _
                .HasColumnName("ContactName")

            Me.Property(Function(t) t.ContactType) _
                .HasColumnName("ContactType")

            Me.Property(Function(t) t.ContactValue) _
                .HasColumnName("ContactValue")

            Me.Property(Function(t) t.DocumentCount) _
                .HasColumnName("DocumentCount")

            Me.Property(Function(t) t.GovToGovePackageFileName) _
               .HasColumnName("GovToGovePackageFileName")

            Me.Property(Function(t) t.IsGovToGov) _
                .HasColumnName("IsGovToGov")

            ' The property IsUsingRedesign maps to a column named UsingRedesign, without the Is
            ' prefix.
            Me.Property(Function(t) t.IsUsingRedesign) _
                .HasColumnName("UsingRedesign")

            ' Relationships
            Me.HasMany(Function(model) model.ContactPoints) _
                .WithRequired() _
                .HasForeignKey(Function(reverse) reverse.EPackageID)

        End Sub

    End Class

End Namespace
