' Adds a security key named 'Run Birth & Death Report' under the Reporting key group. On rollback
' it removes that key together with any role assignments of it. Its single UpdateDescriptions
' entry records the change against the patch string.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_3_P5
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_3_P5))

        Private Const PATCH_VERSION As String = "2017.3 P5"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201707012101431_2017_3_P5"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Gets a list of updates in this particular migration
        ''' </summary>
        ''' <returns></returns>
        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim Updates = New List(Of DBUpdate)
                Updates.Add(New DBUpdate("Adding Run Birth & Death Report security key", PATCH_VERSION))

                Return Updates
            End Get
        End Property

        ''' <summary>
        ''' The INSERT ... SELECT takes KeyGroupID from KeyGroups and adds one key row per group
        ''' named 'Reporting'. If no such group exists, it inserts nothing and raises no error. The
        ''' insert has no existence check on the key, so running it again tries to add the same
        ''' KeyID.
        ''' </summary>
        Public Overrides Sub Up()
            'Adding 'rep_birthdeath' security key
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'rep_birthdeath', KeyGroupID, 'Run Birth & Death Report', '', 0 FROM KeyGroups WHERE GroupName = 'Reporting'")
        End Sub

        Public Overrides Sub Down()
            ' RoleKeys rows for the key are deleted before the key itself, so no role assignment
            ' is left referring to a key that no longer exists.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'rep_birthdeath'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'rep_birthdeath'")
        End Sub

    End Class
End Namespace
