' A migration that adds two ePackage columns, IsGovToGov and GovToGovePackageFileName, and seeds a
' next_G2G_package_number option row. Down drops the columns and deletes that option.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2018_1_2_2
        Inherits DbMigration
        Implements IDBUpdate

        ''' <summary>
        ''' This holds the same version string as _2018_1_2, so both migrations' entries fall under
        ''' one release.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2018.1.2.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions = New List(Of Common.POCO.DBUpdate)()

                descriptions.Add(New Common.POCO.DBUpdate("Adding IsGovToGov column to ePackage", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding GovToGovePackageFileName column to ePackage", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding next_G2G_package_number option", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.ePackage", "IsGovToGov", Function(c) c.[Boolean](nullable:=False, defaultValue:=False))
            ' The empty-string default fills the new NOT NULL column in rows that already exist.
            AddColumn("dbo.ePackage", "GovToGovePackageFileName", Function(c) c.[String](nullable:=False, maxLength:=100, defaultValue:=String.Empty))

            ' The value is stored as the text '000001', so its leading zeros are kept.
            Sql("INSERT INTO OPTIONS (DeptID, UserID, OptionKey, OptionValue) VALUES (0, 0, 'next_G2G_package_number', '000001')")
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.ePackage", "GovToGovePackageFileName")
            DropColumn("dbo.ePackage", "IsGovToGov")

            ' This deletes every row with this key, whatever its DeptID and UserID, not only the
            ' row Up inserted.
            Sql("DELETE FROM Options WHERE OptionKey = 'next_G2G_package_number'")
        End Sub

    End Class

End Namespace
