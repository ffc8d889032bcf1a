' Configures a table with a database-generated identity key and a single foreign key column, with
' no other mapped properties or length limits.
Imports System.Data.Entity.ModelConfiguration
Imports System.Data.Entity.ModelConfiguration.Conventions
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	''' <summary>
	''' Maps MelriBexProtectedFieldEntity to MelriBexProtectedFields. Each row points at
	''' exactly one MelriBexFieldEntity.
	''' </summary>
	Public Class MelriBexProtectedFieldEntityMap
		Inherits EntityTypeConfiguration(Of MelriBexProtectedFieldEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.MelriBexProtectedFieldId)

			' Table & Column Mappings
			Me.ToTable("MelriBexProtectedFields")

			Me.Property(Function(t) t.MelriBexProtectedFieldId).HasColumnName("MelriBexProtectedFieldId").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
			Me.Property(Function(t) t.MelriBexFieldId).HasColumnName("MelriBexFieldId")

			' HasRequired makes MelriBexFieldId non-nullable. WithMany with no argument lets one
			' field entity have many protected rows, but gives it no collection pointing back to
			' them.
			Me.HasRequired(Function(model) model.MelriBexFieldEntity).WithMany().HasForeignKey(Function(model) model.MelriBexFieldId)

		End Sub
	End Class
End Namespace
