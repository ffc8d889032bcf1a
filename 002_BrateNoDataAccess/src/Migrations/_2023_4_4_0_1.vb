' Registers seven BirthAndDeath field definitions and links them to request types 2 and 3 through
' rows in eRequestTypeMelriBexFields, all by raw SQL with hard-coded ids. Up inserts the field
' rows first and then the link rows that name them. Down deletes the same field rows and then the
' same links. Type 2 gets all seven fields, while type 3 gets only 80, 82, 83 and 87, so the link
' blocks in Up and in Down must stay mirror images of each other.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class _2023_4_4_0_1
        Inherits DbMigration

        ''' <summary>
        ''' Adds field definitions 80 and 82 to 87 and links them to request types 2 and 3. The ids
        ''' are written out explicitly because the link rows below refer to them by these fixed
        ''' numbers, so none of them may already exist in MelriBexFields.
        ''' </summary>
        Public Overrides Sub Up()
            ' Field rows go in before any link row that names their MelriBexFieldId, so keep
            ' this block ahead of the link inserts.
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({80}, 'BirthAndDeath', 'FirstName', 0, 'First Name', {3})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({82}, 'BirthAndDeath', 'MiddleName', 0, 'Middle Name', {3})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({83}, 'BirthAndDeath', 'LastName', 0, 'Last Name', {3})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({84}, 'BirthAndDeath', 'DateOfBirth', 0, 'Date Of Birth', {1})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({85}, 'BirthAndDeath', 'Parent1FullName ', 0, 'Parent 1 Full Name', {1})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({86}, 'BirthAndDeath', 'Parent2FullName', 0, 'Parent 2 Full Name', {1})")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({87}, 'BirthAndDeath', 'Gender', 0, 'Gender', {3})")


            'MARRIAGE
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{80})")
            ' Request type 2 is linked to all seven new fields, 80 and 82 through 87, with one
            ' INSERT per pair, so adding a field to this type means adding a line here and its
            ' matching DELETE in Down.
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{82})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{83})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{84})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{85})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{86})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({2},{87})")

            'DEATH
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{80})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{82})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{83})")
            ' Request type 3 is linked to only four of the fields: the three name fields 80, 82
            ' and 83, and Gender, 87. Fields 84, 85 and 86 stay tied to type 2 alone.
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{87})")
        End Sub

        Public Overrides Sub Down()
            ' Down removes exactly the ids Up inserted, one statement per id, so id 81 and any id
            ' outside 80 to 87 is left untouched whatever it holds.
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {80}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {82}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {83}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {84}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {85}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {86}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {87}")

            'MARRIAGE
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {80}")
            ' These DELETEs match the link pairs of Up one for one, and each puts both
            ' ERequestTypeId and MelriBexFieldId in its WHERE clause, so links from these same
            ' fields to other request types survive.
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {82}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {83}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {84}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {85}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {86}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {2} AND MelriBexFieldId = {87}")

            'DEATH
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {80}")
            ' Only the four type 3 pairs that Up inserted are removed here, mirroring the shorter
            ' DEATH block in Up.
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {82}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {83}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {87}")

        End Sub
    End Class
End Namespace
