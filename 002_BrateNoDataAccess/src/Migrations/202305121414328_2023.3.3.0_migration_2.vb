' Entity Framework migration whose Up adds an integer column to MelriBexFields and fills it for
' two groups of rows, and whose Down drops the column again. The metadata properties let EF place
' it in the migration history, and UpdateDescriptions gives the application a one-line summary
' under the release string.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO
Namespace Migrations
    ''' <summary>
    ''' Adds a nullable Type column to MelriBexFields and tags six party field rows with a party
    ''' type.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddMelriBexFieldTypeMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddMelriBexFieldTypeMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202305121414328_2023_3_3_0_2"
            End Get
        End Property
        Private ReadOnly Property Source As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        Private ReadOnly Property Target As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateList As List(Of DBUpdate) = New List(Of DBUpdate)
                updateList.Add(New DBUpdate("Added column  to MelriBexFields table for party fields to distinguish between party types.", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            ' Int() with no arguments leaves the column nullable, so the add succeeds on existing
            ' rows, and every row outside the two lists below keeps NULL.
            AddColumn("dbo.MelriBexFields", "Type", Function(c) c.Int())

            ' These updates must follow AddColumn because they write the new column; ids 10, 1 and
            ' 2 get type 1, and ids 20, 3 and 4 get type 2.
            Sql("UPDATE MelriBexFields SET Type = 1 WHERE MelriBexFieldID IN (10, 1, 2)")
            Sql("UPDATE MelriBexFields SET Type = 2 WHERE MelriBexFieldID IN (20, 3, 4)")
        End Sub
        Public Overrides Sub Down()
            ' Dropping the column discards all the type tags, so running Up again reapplies only
            ' the six hard-coded values.
            DropColumn("dbo.MelriBexFields", "Type")
        End Sub
    End Class
End Namespace
