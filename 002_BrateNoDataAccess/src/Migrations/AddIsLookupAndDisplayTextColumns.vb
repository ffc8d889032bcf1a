' Adds two non-nullable columns to eRequestPDFFields and drops them again on rollback. It also
' reports a one-entry update description through IDBUpdate and supplies EF migration metadata. The
' migration runner reads Id and Target, then calls Up or Down.
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddIsLookupAndDisplayTextColumns
        Inherits DbMigration
        Implements Infrastructure.IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' The resources are looked up by this class's full type name, and the Target model
        ''' snapshot is read from them.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddIsLookupAndDisplayTextColumns))

        Const RELEASE_VERSION As String = "2023.2.0.0"

#Region " IDBUpdate Implementation "

        Public ReadOnly Property UpdateDescriptions As System.Collections.Generic.List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateInfo As New List(Of Common.POCO.DBUpdate)
                updateInfo.Add(New Common.POCO.DBUpdate("Adding fields to eRequestPDFFields table.", RELEASE_VERSION))
                Return updateInfo
            End Get
        End Property

#End Region

        Private ReadOnly Property IMigrationMetadata_Id As String Implements Infrastructure.IMigrationMetadata.Id
            Get
                Return "202302251625216_2023_2_4_9"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' The False default lets this NOT NULL column be added to a table that already has
            ' rows, and those rows are filled with False.
            AddColumn("dbo.eRequestPDFFields", "IsLookup", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            ' unicode:=False with maxLength 100 maps to varchar(100), and existing rows get an
            ' empty string so the NOT NULL rule holds.
            AddColumn("dbo.eRequestPDFFields", "DisplayText", Function(c) c.String(nullable:=False, maxLength:=100, unicode:=False, defaultValue:=String.Empty))
        End Sub

        Public Overrides Sub Down()
            ' Columns are dropped in the reverse of the order Up created them, and both are
            ' removed.
            DropColumn("dbo.eRequestPDFFields", "DisplayText")
            DropColumn("dbo.eRequestPDFFields", "IsLookup")
        End Sub

    End Class
End Namespace
