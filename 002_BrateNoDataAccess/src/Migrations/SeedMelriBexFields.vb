' Inserts four fixed rows into MelriBexFields with explicit ids and reports a one-line seeding
' description through IDBUpdate. Up issues one raw SQL statement per row, each inserting a row of
' the MarriageParties table and column pairs.
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    ''' <summary>
    ''' Seeds MelriBexFields with Table/Column pairs from MarriageParties, all with AlwaysShow 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class SeedMelriBexFields
        Inherits DbMigration
        Implements Infrastructure.IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(SeedMelriBexFields))

        Const RELEASE_VERSION As String = "2023.2.0.0"

#Region " IDBUpdate Implementation "

        Public ReadOnly Property UpdateDescriptions As System.Collections.Generic.List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateInfo As New List(Of Common.POCO.DBUpdate)
                updateInfo.Add(New Common.POCO.DBUpdate("Initial seeding of MelriBexFields table.", RELEASE_VERSION))
                Return updateInfo
            End Get
        End Property

#End Region

        Private ReadOnly Property IMigrationMetadata_Id As String Implements Infrastructure.IMigrationMetadata.Id
            Get
                Return "202302252255122_2023_2_4_12"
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
            ' Each interpolated string inlines only a constant id, so the SQL text is fixed, and
            ' because ids 1 to 4 are written explicitly, a second run would collide with existing
            ' rows if MelriBexFieldId is a key.
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow]) VALUES ({1},'MarriageParties', 'FirstName', 0)")
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow]) VALUES ({2},'MarriageParties', 'LastName', 0)")
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow]) VALUES ({3},'MarriageParties', 'FirstName', 0)")
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow]) VALUES ({4},'MarriageParties', 'LastName', 0)")
        End Sub

        ''' <summary>
        ''' No rows are deleted here, so rolling back past this migration keeps the four seeded rows
        ''' in MelriBexFields.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub

    End Class
End Namespace
