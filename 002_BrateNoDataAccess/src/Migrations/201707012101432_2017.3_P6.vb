' Registers the 2017.3 P6 step in the migration sequence, with one readable update description
' tagged with the patch string. Up and Down contain no operations, so applying or reverting this
' migration changes no schema or data. Entity Framework only adds or removes its Id in the
' migration history.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_3_P6
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_3_P6))

        Private Const PATCH_VERSION As String = "2017.3 P6"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Sorts directly after the P5 migration's Id, so Entity Framework applies it next
                ' in the sequence.
                Return "201707012101432_2017_3_P6"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The target snapshot is read from this class's embedded resources, and Source returns
        ''' Nothing.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Gets a list of updates in this particular migration
        ''' </summary>
        ''' <returns></returns>
        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim Updates = New List(Of DBUpdate)
                Updates.Add(New DBUpdate("Updating WY Titles SFTP settings in Global Options", PATCH_VERSION))

                Return Updates
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

    End Class
End Namespace
