' Reworks which fields request types 1 and 3 point to, using raw SQL against MelriBexFields and
' eRequestTypeMelriBexFields. Up first deletes seven links of request type 1 and then inserts six
' new BirthAndDeath field rows with ids 90 to 95. It then adds the same seven type 1 links back
' and links type 3 to the six new fields. Down deletes the six field rows, the seven type 1 links
' and the six type 3 links, so it does not return type 1 to its state before Up.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class _2023_4_4_0_2
        Inherits DbMigration

        Public Overrides Sub Up()

            ' Deleting each pair before inserting it again further down means that after Up,
            ' request type 1 holds exactly one row for each of fields 1, 2, 10, 3, 4, 20 and 30. A
            ' pair that was missing is added, and a pair that was already there, once or more, is
            ' removed and then written once.
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {1}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {2}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {10}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {3}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {4}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {20}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {30}")

            ' Ids 90 to 95 are fixed because the type 3 link rows below name them. All six rows
            ' share Type 2, unlike the fields of the 0_1 migration, which use Types 1 and 3.
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES ({90}, 'BirthAndDeath', 'DeathDate', 0, 'Death Date', 2)")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({91}, 'BirthAndDeath', 'PlaceOfDeath', 0, 'Place of Death', 2)")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({92}, 'BirthAndDeath', 'Cemetery', 0, 'Cemetery', 2)")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({93}, 'BirthAndDeath', 'Plot', 0, 'Cemetery Plot', 2)")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({94}, 'BirthAndDeath', 'Informant', 0, 'Informant of Death', 2)")
            Sql($"INSERT INTO MelriBexFields (MelriBexFieldId, [Table], [Column], AlwaysShow, FieldCode, [Type]) VALUES({95}, 'BirthAndDeath', 'SurvivingSpouseName', 0, 'Surviving Spouse Name', 2)")

            'Add fields to Birth Certificate Request Type
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{1})")
            ' These re-inserts must name the same seven field ids as the deletes at the top of Up.
            ' Otherwise a pair would be dropped without being restored, or written next to a copy
            ' that was never deleted.
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{2})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{10})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{3})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{4})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{20})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({1},{30})")

            'Add fields to Death Certificate Request Type
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{90})")
            ' Every MelriBexFieldId linked here must be one of the six rows inserted above.
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{91})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{92})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{93})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{94})")
            Sql($"INSERT INTO eRequestTypeMelriBexFields (ERequestTypeId, MelriBexFieldId) VALUES ({3},{95})")


        End Sub

        Public Overrides Sub Down()
            ' Field rows 90 to 95 are deleted by id first, before the links that point at them are
            ' removed further down.
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {90}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {91}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {92}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {93}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {94}")
            Sql($"DELETE FROM MelriBexFields WHERE MelriBexFieldId = {95}")

            ' These seven deletes undo the re-insert from Up rather than restoring anything, so
            ' after Down request type 1 has no link to fields 1, 2, 10, 3, 4, 20 or 30.
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {1}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {2}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {10}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {3}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {4}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {20}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {1} AND MelriBexFieldId = {30}")

            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {90}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {91}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {92}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {93}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {94}")
            Sql($"DELETE FROM eRequestTypeMelriBexFields WHERE ERequestTypeId = {3} AND MelriBexFieldId = {95}")

        End Sub
    End Class
End Namespace
