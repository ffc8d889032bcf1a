Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The departments a user works in; one of them is the default.
    ''' </summary>
    Public Class UserDepartmentEntityMap
        Inherits EntityTypeConfiguration(Of UserDepartmentEntity)

        ''' <summary>
        ''' Maps each user-to-department link to a UserDept row. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.UserDepartmentId)
            Me.ToTable("UserDept")
            ' Each link has its own database-generated key, so this map places no uniqueness rule
            ' on the user and department pair.
            Me.Property(Function(t) t.UserDepartmentId).HasColumnName("UserDeptID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.DepartmentId).HasColumnName("DeptID")
            ' IsDefaultDepartment maps to the column named Default. Nothing here limits a user to
            ' one default.
            Me.Property(Function(t) t.IsDefaultDepartment).HasColumnName("Default")
        End Sub
    End Class
End Namespace
