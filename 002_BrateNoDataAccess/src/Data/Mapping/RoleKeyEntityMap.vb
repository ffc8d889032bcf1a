' Tells Entity Framework 6 how RoleKeyEntity maps onto the RoleKeys table. RoleKeyId is the key,
' KeyId is limited to 50 characters, and each property gets a column name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' RoleKeyEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    10/26/2015
    ''' </remarks>
    Public Class RoleKeyEntityMap
        Inherits EntityTypeConfiguration(Of RoleKeyEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.RoleKeyId)

            ' Properties
            Me.Property(Function(t) t.KeyId).
                HasMaxLength(50)

            ' Table & Column Mappings
            ToTable("RoleKeys")
            Me.Property(Function(t) t.RoleKeyId).HasColumnName("RoleKeyID")
            Me.Property(Function(t) t.RoleId).HasColumnName("RoleID")
            ' KeyId is the only property with a length limit. All three column names end in
            ' uppercase ID.
            Me.Property(Function(t) t.KeyId).HasColumnName("KeyID")

        End Sub

    End Class

End Namespace
