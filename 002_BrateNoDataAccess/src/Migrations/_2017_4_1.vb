' Adds two security keys, one named 'Delete Suspended Receipts' and one named 'Delete pages added
' in other queues'. It also renames the existing marriage-license key and adds a UserAddedPages
' column to ePackageImages. Down deletes the two new keys with their role assignments and drops
' the column. UpdateDescriptions lists three of these changes under the release version constant.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_4_1
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_4_1))

        Private Const SPRINT_1_RELEASE_VERSION As String = "2017.4.1.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The timestamp prefix orders this migration after all the 2017.3 patch
                ' migrations, whose Ids carry an earlier prefix.
                Return "201707142148358_2017_4_1"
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
                Updates.Add(New DBUpdate("Adding 'Delete Suspended Receipts' security key", SPRINT_1_RELEASE_VERSION))
                Updates.Add(New DBUpdate("Adding 'Delete pages added in other queues' eRecording security key", SPRINT_1_RELEASE_VERSION))
                Updates.Add(New DBUpdate("Adding 'UserAddedPages' column to ePackageImages table", SPRINT_1_RELEASE_VERSION))
                Return Updates
            End Get
        End Property


        ''' <summary>
        ''' Each key insert reads KeyGroupID from the KeyGroups row with the matching GroupName, so
        ''' it adds one key per matching group and nothing if that group is missing. The rename is a
        ''' plain UPDATE and touches no row if 'ml_delete_license' is absent. Because unicode is
        ''' False, the new column is varchar(25) NOT NULL.
        ''' </summary>
        Public Overrides Sub Up()
            'Adding 'rec_delete_suspended' security key
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'rec_delete_suspended', KeyGroupID, 'Delete Suspended Receipts', '', 0 FROM KeyGroups WHERE GroupName = 'Receipting'")

            'Update security key name for 'ml_delete_license'
            Sql("Update Keys SET KeyName = 'Delete Marriage Licenses' WHERE KeyID = 'ml_delete_license'")

            'Adding 'eRecording_AllowDeleteAddedPage' security key
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'eRecording_AllowDeleteAddedPage', KeyGroupID, 'Delete pages added in other queues', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")

            'Adding 'UserAddedPages' column to ePackageImages table
            AddColumn("dbo.ePackageImages", "UserAddedPages", Function(c) c.String(nullable:=False, maxLength:=25, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' For each key, its role assignments are removed before the key row, so none is left
            ' referring to a deleted key; the column drop comes last.
            Sql("DELETE FROM RoleKeys WHERE KeyID = 'rec_delete_suspended'")
            Sql("DELETE FROM Keys WHERE KeyID = 'rec_delete_suspended'")

            Sql("DELETE FROM RoleKeys WHERE KeyID = 'eRecording_AllowDeleteAddedPage'")
            Sql("DELETE FROM Keys WHERE KeyID = 'eRecording_AllowDeleteAddedPage'")

            DropColumn("dbo.ePackageImages", "UserAddedPages")
        End Sub
    End Class
End Namespace
