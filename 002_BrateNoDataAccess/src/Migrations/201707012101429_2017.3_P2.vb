' Moves the database forward by adding the Hispanic Origin marriage field and its state mapping,
' turning on an eRecording option, and adding two ethnicity flag columns to MarriageParties.
' Entity Framework places this migration among the others by its Id. It runs Up when applying the
' migration and Down when reverting it. UpdateDescriptions supplies readable summaries of the same
' changes, each tagged with the patch string.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_3_P2
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_3_P2))

        Private Const SPRINT_3_PATCH_2 As String = "2017.3 P2"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The timestamp prefix sets where Entity Framework sorts this migration, one step
                ' before the P3 migration, and this string is the value recorded in the migration
                ' history.
                Return "201707012101429_2017_3_P2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The target model snapshot comes from this class's embedded resources, while Source
        ''' returns Nothing, so no source snapshot is supplied.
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
                Updates.Add(New DBUpdate("Adding additional race value for WY counties", SPRINT_3_PATCH_2))
                Updates.Add(New DBUpdate("Setting default to add labels when page added in eRecording", SPRINT_3_PATCH_2))
                Updates.Add(New DBUpdate("Adding additional columns to MarriageParties for ethnicity selections", SPRINT_3_PATCH_2))

                Return Updates
            End Get
        End Property

        ''' <summary>
        ''' The field and mapping inserts are guarded by IF NOT EXISTS, so running Up where those
        ''' rows already exist adds nothing twice. The field row with explicit id 129 must go in
        ''' before the mapping that refers to it, and IDENTITY_INSERT is switched on only around
        ''' that one insert. The mapping insert names no columns, so it depends on the column order
        ''' of MarriageStateFields. Both new columns are NOT NULL with default True, so every
        ''' existing MarriageParties row gets True.
        ''' </summary>
        Public Overrides Sub Up()

            'Adds Marriage Hispanic Origin field
            Sql("IF Not EXISTS (SELECT MarriageFieldID FROM MarriageFields WHERE MarriageFieldID = " & 129 & ") BEGIN SET IDENTITY_INSERT MarriageFields ON; INSERT INTO MarriageFields (MarriageFieldID, Description) Values (" & 129 & ", 'Hispanic Origin');SET IDENTITY_INSERT MarriageFields OFF; END")
            'Wyoming State Fields
            'Adds Marriage State Fields mapping for Hispanic Origin for Wyoming County Clerk
            Sql("IF Not EXISTS (SELECT MarriageFieldID FROM MarriageStateFields WHERE MarriageStateID = " & 5 & " AND MarriageFieldID = " & 129 & ") BEGIN INSERT INTO MarriageStateFields VALUES (" & 5 & ", " & 129 & ", " & 5 & ", 'Hispanic Origin', 1, 0, 1, 0, 5); END")


            ' Works as an upsert: with no row for the key it inserts one with DeptID and UserID 0,
            ' otherwise it sets every row with that key to 'True', whatever its DeptID or UserID.
            Sql("IF Not EXISTS (SELECT OptionKey FROM Options WHERE OptionKey = 'erec_add_labels_to_added_pages_in_recorder')BEGIN INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue)VALUES (0,0,'erec_add_labels_to_added_pages_in_recorder','True') END ELSE BEGIN UPDATE [dbo].[Options] SET [OptionValue] = 'True' WHERE OptionKey = 'erec_add_labels_to_added_pages_in_recorder'END")


            'Adding NotHispanic column to MarraigeParties
            AddColumn("dbo.MarriageParties", "NotHispanic", Function(c) c.Boolean(nullable:=False, defaultValue:=True))

            'Adding ChoseNotToAnswerEthnicity colmn to MarriageParties
            AddColumn("dbo.MarriageParties", "ChoseNotToAnswerEthnicity", Function(c) c.Boolean(nullable:=False, defaultValue:=True))

        End Sub

        Public Overrides Sub Down()

            'Dropping ChoseNotToAnswerEthnicity colmn from MarriageParties
            DropColumn("dbo.MarriageParties", "ChoseNotToAnswerEthnicity")

            'Dropping NotHispanic colmn from MarriageParties
            DropColumn("dbo.MarriageParties", "NotHispanic")

        End Sub

    End Class
End Namespace
