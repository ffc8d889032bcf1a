' Creates the MyDecDeclarationInfo table, which the other migrations extend with further columns,
' and drops it on rollback. Each row stores one XML document with a county, a recording ID and
' short status and type strings. UpdateDescriptions reports the change under the release constant.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class AddMyDecDeclarationInfoTable
        Inherits DbMigration
        Implements IDBUpdate


        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Added MyDec Table for Illinois counties.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' The identity ID is the primary key. CountyID and RecordingOHID are plain integers,
            ' and no foreign key is declared for them here. DecStatus and DecType default to an
            ' empty string.
            CreateTable(
                "dbo.MyDecDeclarationInfo",
                Function(c) New With
                    {
                        .MyDecDeclarationInfoID = c.Int(nullable:=False, identity:=True),
                        .CountyID = c.Int(nullable:=False),
                        .MyDecDeclarationInfoXML = c.String(nullable:=False, storeType:="xml"),
                        .DecStatus = c.String(nullable:=False, maxLength:=25, defaultValue:=String.Empty),
                        .DecType = c.String(nullable:=False, maxLength:=50, defaultValue:=String.Empty),
                        .RecordingOHID = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.MyDecDeclarationInfoID)
        End Sub

        Public Overrides Sub Down()
            ' Dropping the table also removes the columns the other migrations add to it, along
            ' with all stored rows.
            DropTable("dbo.MyDecDeclarationInfo")
        End Sub
    End Class
End Namespace
