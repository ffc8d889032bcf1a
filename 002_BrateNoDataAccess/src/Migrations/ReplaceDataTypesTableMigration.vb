Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    ''' <summary>
    ''' Replaces dbo.DataTypes with a table whose keys are supplied explicitly. The next migration
    ''' seeds it.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class ReplaceDataTypesTableMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Needs a "Target" entry in the resource file named after this class.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(ReplaceDataTypesTableMigration))
        ''' <summary>
        ''' Every DBUpdate entry this migration reports carries this release string.
        ''' </summary>
        Private Const RELEASE_VERSION = "2023.2.0.0"
        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework orders migrations by this Id and records it in the migrations
                ' history once applied, so changing it makes an applied migration look new.
                Return "202303022018504_2023_2_4_19"
            End Get
        End Property

        Private ReadOnly Property Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A fresh list is built on each read, so a caller that changes the returned list
                ' does not affect later reads.
                Dim UpdateDesc = New List(Of Common.POCO.DBUpdate)
                UpdateDesc.Add(New Common.POCO.DBUpdate("More updates for eRequest module.", RELEASE_VERSION))
                Return UpdateDesc
            End Get
        End Property

        Public Overrides Sub Up()
            ' Dropping the table discards all its rows, and it fails while any foreign key still
            ' references it.
            DropTable("dbo.DataTypes")
            ' The drop must come first because the new table reuses the same name. DataTypeId is
            ' declared without identity, so every insert must supply its key. Both string columns
            ' are non-Unicode, required and limited to 25 characters, so inserts must also provide
            ' VitalsKey.
            CreateTable(
                "dbo.DataTypes",
                Function(c) New With
                    {
                        .DataTypeId = c.Int(nullable:=False),
                        .DataTypeDescription = c.String(nullable:=False, maxLength:=25, unicode:=False),
                        .VitalsKey = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.DataTypeId)
        End Sub

        ''' <summary>
        ''' Rather than recreating the old table, this reshapes the current one, so any rows present
        ''' are kept apart from their VitalsKey values.
        ''' </summary>
        Public Overrides Sub Down()
            ' The primary key is removed before DataTypeId is altered and is added back only after
            ' the column changes are done.
            DropPrimaryKey("dbo.DataTypes")
            AlterColumn("dbo.DataTypes", "DataTypeId", Function(c) c.Int(nullable:=False, identity:=True))
            DropColumn("dbo.DataTypes", "VitalsKey")
            AddPrimaryKey("dbo.DataTypes", "DataTypeId")
        End Sub
    End Class
End Namespace
