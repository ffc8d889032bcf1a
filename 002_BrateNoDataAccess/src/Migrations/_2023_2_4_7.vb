' Seeds the eRequestTypes table through raw SQL in an Entity Framework 6 migration, taking the
' names from ERequestType enum descriptions. First every existing row is renamed to the public
' request description. Then three rows are inserted, each using the enum's integer value as its
' id. Down makes no change, so rolling back leaves the seeded rows and names in place.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.Enums

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_4_7
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2023_2_4_7))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202302251311496_2023_2_4_7"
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

        ''' <summary>
        ''' DBUpdate is written fully qualified because BrateNo.Common.POCO is not imported here.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim migrationDescriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                migrationDescriptions.Add(New BrateNo.Common.POCO.DBUpdate($"Populating eRequest Types.", RELEASE_VERSION))
                Return migrationDescriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' With no WHERE clause, every existing row takes this name. Doubling each single quote
            ' keeps a description such as O'Neil a valid SQL literal, O''Neil.
            Sql($"UPDATE [dbo].[eRequestTypes] Set [Name] = '{Common.Core.EnumHelpers.GetEnumDescription(ERequestType.PublicRequest).Replace("'", "''")}'")
            ' Each id is the enum member's integer value, so the ids stored in the table match the
            ' enum that code compares against.
            Sql($"INSERT INTO [dbo].[eRequestTypes] ([eRequestTypeId],[Name]) VALUES ({CInt(ERequestType.AuthD)}" &
                $",'{Common.Core.EnumHelpers.GetEnumDescription(ERequestType.AuthD).Replace("'", "''")}')")
            Sql($"INSERT INTO [dbo].[eRequestTypes] ([eRequestTypeId],[Name]) VALUES ({CInt(ERequestType.Security)}" &
                $",'{Common.Core.EnumHelpers.GetEnumDescription(ERequestType.Security).Replace("'", "''")}')")

            Sql($"INSERT INTO [dbo].[eRequestTypes] ([eRequestTypeId],[Name]) VALUES ({CInt(ERequestType.Closure)}" &
                $",'{Common.Core.EnumHelpers.GetEnumDescription(ERequestType.Closure).Replace("'", "''")}')")

        End Sub

        Public Overrides Sub Down()
        End Sub

        Private Const RELEASE_VERSION As String = "2023.2.0.0"
    End Class
End Namespace
