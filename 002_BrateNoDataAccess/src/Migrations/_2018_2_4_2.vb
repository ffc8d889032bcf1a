Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    ''' <summary>
    ''' Entity Framework treats this class as a migration because it inherits DbMigration and
    ''' implements IMigrationMetadata, while IDBUpdate exposes readable notes about the update.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_2_4_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' The "Target" snapshot is read from the resources stored under this type's name.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_2_4_2))

        ''' <summary>
        ''' Release label attached to each DBUpdate entry that UpdateDescriptions returns.
        ''' </summary>
        Const RELEASE_VERSION As String = "2018.2.4.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework records this timestamp-prefixed Id in its migration history;
                ' the leading digits order it among migrations, so editing it makes this look like
                ' a different migration.
                Return "201802192215299_2018_2_4_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                ' No source model snapshot is supplied; only Target carries one.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' GetString returns Nothing if the "Target" resource entry is absent.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A fresh list is built on every read, so callers never share or mutate one
                ' instance.
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Updating security key for a few Find It shortcuts", RELEASE_VERSION)
                }
            End Get
        End Property

        ''' <summary>
        ''' Up and Down are both empty, so applying or reverting this migration leaves the schema
        ''' unchanged.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
