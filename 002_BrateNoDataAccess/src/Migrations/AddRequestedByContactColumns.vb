' Extends eRequestDocuments with a RequestedByEmail column and narrows RequestedByPhone, as an
' Entity Framework migration. Entity Framework finds the migration through its Id and its Target
' snapshot. It calls Up to apply the changes and Down to restore the earlier column shapes.
' UpdateDescriptions reports the change, tagged with RELEASE_VERSION, through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class AddRequestedByContactColumns
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddRequestedByContactColumns))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2025.4.4.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework orders migrations by this Id and keeps it in its history, so it
                ' must stay unique and unchanged.
                Return "202511251834017_2025_4_4_0_2"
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
                Dim descriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                'dpuat-1765
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Add column to eRequestDocuments to store submitter e-mail address", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
#End Region

        ''' <summary>
        ''' RequestedByEmail gets no nullable argument, so it stays nullable and existing rows need
        ''' no value, unlike CustomerEmail on eRequests.
        ''' </summary>
        Public Overrides Sub Up()
            'dpuat-1765
            AddColumn("dbo.eRequestDocuments", "RequestedByEmail", Function(c) c.String(maxLength:=100, unicode:=False))
            ' The change to varchar(25) fails on SQL Server if any stored phone value is longer
            ' than 25 characters.
            AlterColumn("dbo.eRequestDocuments", "RequestedByPhone", Function(c) c.String(maxLength:=25, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' String() with no arguments gives back a nullable nvarchar(max), which holds any
            ' varchar(25) value, so this step cannot lose data.
            AlterColumn("dbo.eRequestDocuments", "RequestedByPhone", Function(c) c.String())
            DropColumn("dbo.eRequestDocuments", "RequestedByEmail")
        End Sub
    End Class
End Namespace
