' Deletes the Minnesota marriage fields of the Parent type. On rollback it re-inserts three such
' fields, each with its label and sort order.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_2_0_1
        Inherits DbMigration

        Public Overrides Sub Up()
            ' Enum values are written as integers, so renumbering MarriageStates or MarriageFieldTypes
            ' changes which rows this deletes. Every Minnesota Parent-type field is removed.
            Sql(String.Format("DELETE FROM [dbo].[MarriageStateFields] WHERE [MarriageStateID] = {0} And [MarriageFieldTypeID] = {1}", CInt(Common.Enums.MarriageStates.Minnesota), CInt(Common.Enums.MarriageFieldTypes.Parent)))
        End Sub

        Public Overrides Sub Down()
            ' Down restores only three rows: Type at sort order 70, Guardian's Name at 71, and
            ' City & State at 72. Any other Parent-type Minnesota rows that Up deleted stay gone.
            ' The format string puts the enum values in as integers and the label inside single
            ' quotes.
            Sql(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                              CInt(Common.Enums.MarriageStates.Minnesota), CInt(Common.Enums.MarriageFields.ParentType), CInt(Common.Enums.MarriageFieldTypes.Parent), "Type", 70))

            ' The doubled apostrophe escapes the quote inside the SQL literal, so the stored label
            ' reads Guardian's Name.
            Sql(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                              CInt(Common.Enums.MarriageStates.Minnesota), CInt(Common.Enums.MarriageFields.ParentGuardian), CInt(Common.Enums.MarriageFieldTypes.Parent), "Guardian''s Name", 71))

            Sql(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                              CInt(Common.Enums.MarriageStates.Minnesota), CInt(Common.Enums.MarriageFields.ParentCityAndState), CInt(Common.Enums.MarriageFieldTypes.Parent), "City & State", 72))
        End Sub

    End Class

End Namespace
