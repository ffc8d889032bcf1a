' Registers a schema migration that changes no tables or columns. Up and Down are empty, so
' applying it only records its Id in the migrations history, together with the model snapshot held
' in the class's resources. Alongside the Entity Framework metadata, it reports one readable
' DBUpdate entry tagged with the release version.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations

    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestFieldMapping
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddERequestFieldMapping))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' Entity Framework orders migrations by this Id, so it must stay unique and sort
                ' after the migrations it follows.
                Return "202306091555552_2023_3_6_0_6"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Me.Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list = New List(Of DBUpdate)
                list.Add(New DBUpdate("Added an additional field mapping for eRequests", RELEASE_VERSION))
                Return list
            End Get
        End Property

        ''' <summary>
        ''' Left empty, so running or reverting this migration issues no schema commands.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
