Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The program's users: sign-in name and password hash, cash drawer and what they may do.
    ''' </summary>
    Public Class UserEntityMap
        Inherits EntityTypeConfiguration(Of UserEntity)

        ''' <summary>
        ''' Maps each user to a Users row. The attribute keeps this constructor out of coverage
        ''' reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.UserId)
            Me.ToTable("Users")
            ' UserID is generated by the database on insert. The UserDept, UserRoles and
            ' UserEmailAddresses maps each have a UserID column of the same name.
            Me.Property(Function(t) t.UserId).HasColumnName("UserID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.UserName).HasColumnName("UserName")
            Me.Property(Function(t) t.FullName).HasColumnName("FullName")
            ' Password maps to a plain Password column, and the map applies no transformation, so
            ' it stores whatever value the entity carries.
            Me.Property(Function(t) t.Password).HasColumnName("Password")
            ' CashDrawerId is a plain column, with no relationship configured here.
            Me.Property(Function(t) t.CashDrawerId).HasColumnName("CashDrawerID")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            ' The flag columns from Active through PublicPrinting are mapped by name only, and
            ' this map sets no defaults for them.
            Me.Property(Function(t) t.Internal).HasColumnName("Internal")
            Me.Property(Function(t) t.RequireReceiptLogin).HasColumnName("RequireReceiptLogin")
            Me.Property(Function(t) t.WorkflowEnabled).HasColumnName("WorkflowEnabled")
            Me.Property(Function(t) t.LockDeptFilter).HasColumnName("LockDeptFilter")
            Me.Property(Function(t) t.Title).HasColumnName("Title")
            Me.Property(Function(t) t.SystemUser).HasColumnName("SystemUser")
            Me.Property(Function(t) t.TrackPrinting).HasColumnName("TrackPrinting")
            Me.Property(Function(t) t.PublicPrinting).HasColumnName("PublicPrinting")
            Me.Property(Function(t) t.EmailSignature).HasColumnName("EmailSignature")
            ' UserName, FullName and Password are non-Unicode varchar columns of 20, 50 and 50
            ' characters. These calls add to the column mappings above, so a 21-character user
            ' name does not fit.
            Me.Property(Function(t) t.UserName).IsUnicode(False).HasMaxLength(20)
            Me.Property(Function(t) t.FullName).IsUnicode(False).HasMaxLength(50)
            Me.Property(Function(t) t.Password).IsUnicode(False).HasMaxLength(50)
        End Sub
    End Class
End Namespace
