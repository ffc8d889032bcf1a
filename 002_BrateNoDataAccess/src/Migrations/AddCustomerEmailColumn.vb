' Adds a required CustomerEmail column to the eRequests table as an Entity Framework code-first
' migration. The migrator reads the IMigrationMetadata members for the Id and the stored model
' snapshot, then calls Up to apply the change or Down to revert it. UpdateDescriptions reports the
' same change, tagged with RELEASE_VERSION, to whatever reads IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class AddCustomerEmailColumn
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Reads the resources embedded for this type, where Target finds the model snapshot.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddCustomerEmailColumn))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2025.4.4.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework orders migrations by this Id and stores it in its history once
                ' applied, so it must stay unique and unchanged.
                Return "202511251922214_2025_4_4_0_3"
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
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Add column to eRequest to store customer e-mail address", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
#End Region

        ''' <summary>
        ''' The column is created as varchar(100) NOT NULL on SQL Server, because unicode False
        ''' selects varchar and nullable False forbids nulls.
        ''' </summary>
        Public Overrides Sub Up()
            'dpuat-1765
            AddColumn("dbo.eRequests", "CustomerEmail", Function(c) c.String(nullable:=False, maxLength:=100, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards every stored address, so reverting loses that data.
            DropColumn("dbo.eRequests", "CustomerEmail")
        End Sub
    End Class
End Namespace
