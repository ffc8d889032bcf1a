' Records a release step as an Entity Framework migration that makes no schema change. Up and Down
' are empty, so applying it only writes its Id to the migration history, and its Target snapshot
' becomes the model that the next migration is compared with. Through IDBUpdate it still reports
' one description, tagged with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class AddCustomerEmailFields
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddCustomerEmailFields))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2025.4.4.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Migrations run in the order of their Ids, so this one runs after every migration
                ' whose Id sorts earlier.
                Return "202512011950018_2025_4_4_0_4"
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

#Region "7.4 Update - Describe each item that you added and prefix it with a letter."
        Public ReadOnly Property UpdateDescriptions() As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read builds a new list that holds a single entry.
                Dim descriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                'dpuat-1769
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Add Customer Email Address to MelriBex Fields", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
#End Region

        Public Overrides Sub Up()
        End Sub

        ''' <summary>
        ''' Reverting removes only the history entry, because there is no schema change to undo.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
