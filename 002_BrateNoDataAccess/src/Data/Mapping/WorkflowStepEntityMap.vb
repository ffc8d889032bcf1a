' Configures how Entity Framework 6 maps WorkflowStepEntity to the WorkflowSteps table. The
' constructor first names the table and sets the identity key. It then declares three varchar text
' columns, two optional columns for the active flag and the sort order, and a required
' IsUserDefined bit. The column list in the comments matches the Property calls below one for one.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a map for the <see cref="WorkflowStepEntity"/> entity.
    ''' </summary>
    Public Class WorkflowStepEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowStepEntity)

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowSteps] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 6
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            ' ID int(Identity, PK)
            ToTable("WorkflowSteps")
            ' The key is named Id on the entity and ID in the table; HasColumnName below links the
            ' two names, and the column is an identity, so the database assigns its value.
            HasKey(Function(x) x.Id)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[ID] int(Identity, PK)
            'MSSQL:ValueGenerationStrategy is IdentityColumn
            'False:|False:|False:|[Name] varchar(250)
            'False:|False:|False:|[Instance] varchar(1000)
            'False:|False:|False:|[Description] varchar(1000)
            'False:|False:|False:|[Active] bit
            'False:|False:|False:|[Sort] int
            'False:|False:|False:|[IsUserDefined] bit
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Name is the only required text column: IsRequired makes it NOT NULL, and EF6 rejects
            ' a Nothing value on save. Its limit is 250 non-Unicode characters.
            Me.Property(Function(x) x.Name) _
                .HasColumnName("Name") _
                .IsRequired() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(250)
            ' Instance and Description share the same 1000-character varchar limit, and both may
            ' be NULL.
            Me.Property(Function(x) x.Instance) _
                .HasColumnName("Instance") _
                .IsOptional() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(1000)
            Me.Property(Function(x) x.Description) _
                .HasColumnName("Description") _
                .IsOptional() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(1000)
            ' Active and Sort are nullable, so code that reads them must handle a missing value
            ' instead of assuming False or 0.
            Me.Property(Function(x) x.Active) _
                .HasColumnName("Active") _
                .IsOptional() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.Sort) _
                .HasColumnName("Sort") _
                .IsOptional() _
                .HasColumnType("int")
            ' IsUserDefined is required. The generator note after it records that the column has
            ' no database-generated value, so EF writes whatever value the entity holds.
            Me.Property(Function(x) x.IsUserDefined) _
                .HasColumnName("IsUserDefined") _
                .IsRequired() _
                .HasColumnType("bit")
            'MSSQL:ValueGenerationStrategy is None
        End Sub
    End Class
End Namespace
