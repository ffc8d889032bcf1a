' Adds one security key row for printing Historical Index images as an Entity Framework 6
' migration. It also reports a release note through IDBUpdate. EF reads the Id and Target metadata
' to place and record the step, then runs Up to apply it or Down to roll it back.
' UpdateDescriptions is read separately and ties the change to RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddHistoricalIndexPrintKey
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddHistoricalIndexPrintKey))
        Private Const RELEASE_VERSION As String = "2023.1.0.0"

        ''' <summary>
        ''' EF records this migration in its history under this key, so it must stay unique among
        ''' the project's migrations.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202211281751107_2023_1_4_2"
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

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Added new security key for printing Historical Index images.",
                                    RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' The group id is looked up by name rather than hard-coded. If no KeyGroups row has
            ' GroupName 'Historical Index', the SELECT yields nothing and no key is inserted, and
            ' two matching groups would insert two rows.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_print_image', KeyGroupID, 'Print Historical Index Images', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")
        End Sub

        Public Overrides Sub Down()
            ' Removes every key row with this KeyID, so it undoes Up whichever group the row was
            ' placed in.
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'hi_print_image'")
        End Sub
    End Class
End Namespace
