' Adds a required ServerPublicIPAddress column to the ServerInfo table as an Entity Framework
' migration. Entity Framework finds the migration through its Id and its Target snapshot, then
' calls Up to add the column and Down to drop it. UpdateDescriptions reports the change, tagged
' with RELEASE_VERSION, through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class AddServerPublicIpAddress
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddServerPublicIpAddress))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2025.4.4.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The Id fixes this migration's place in Entity Framework's ordering and is stored
                ' in its history once applied.
                Return "202512151717270_dp-6067-1"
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
                ' Each read builds a new list with one entry.
                Dim descriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                'dp-6067-1
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Add ServerPublicIPAddress to ServerInfo Table", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
#End Region

        ''' <summary>
        ''' The column becomes varchar(50) NOT NULL. Fifty characters fits the longest text form of
        ''' an IPv6 address, which is 45 characters, and fits IPv4 easily.
        ''' </summary>
        Public Overrides Sub Up()
            'dp-6067-1
            AddColumn("dbo.ServerInfo", "ServerPublicIPAddress", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column loses every stored address, so applying Up again will not bring
            ' the earlier values back.
            DropColumn("dbo.ServerInfo", "ServerPublicIPAddress")
        End Sub
    End Class
End Namespace
