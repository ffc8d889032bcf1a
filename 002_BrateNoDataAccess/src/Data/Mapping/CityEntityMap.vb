' Maps the city entity onto the Cities table and sets up its one-to-many link to subdivisions
' through their CityId.
Namespace Data.Mapping

    Public Class CityEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.CityEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.CityId)
            MyClass.Property(Function(t) t.CityName).HasMaxLength(50)
            MyClass.ToTable("Cities")
            MyClass.Property(Function(t) t.CityId).HasColumnName("CityID")
            MyClass.Property(Function(t) t.CityName).HasColumnName("CityName")
            ' WithOptional lets a subdivision exist without a city, so its CityId may be null.
            MyClass.HasMany(Function(model) model.Subdivisions).WithOptional.HasForeignKey(Function(reverse) reverse.CityId)
        End Sub

    End Class

End Namespace
