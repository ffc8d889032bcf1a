' Adds four weather columns to dbo.ZipCodes, and Down drops them again. UpdateDescriptions returns
' the single release note for this update.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class AddWeatherDataToZipCodes
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2022.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Adding additional fields to the ZipCodes table for weather data", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' All four columns are non-null varchar(12); unicode:=False gives varchar rather than
            ' nvarchar. The default value lets each non-null column be added while ZipCodes
            ' already holds rows, because every existing row receives the default.
            AddColumn("dbo.ZipCodes", "WeatherDotGovGridId", Function(c) c.String(nullable:=False, maxLength:=12, unicode:=False, defaultValue:=""))
            AddColumn("dbo.ZipCodes", "WeatherDotGOvGridX", Function(c) c.String(nullable:=False, maxLength:=12, unicode:=False, defaultValue:=""))
            AddColumn("dbo.ZipCodes", "WeatherDotGovGridY", Function(c) c.String(nullable:=False, maxLength:=12, unicode:=False, defaultValue:=""))
            AddColumn("dbo.ZipCodes", "WeatherDotGovStationIdentifier", Function(c) c.String(nullable:=False, maxLength:=12, unicode:=False, defaultValue:=""))

        End Sub

        Public Overrides Sub Down()
            ' Columns are dropped in the reverse of the order Up created them. The GridX column
            ' keeps its "GOv" spelling here so that Down names the same column Up added.
            DropColumn("dbo.ZipCodes", "WeatherDotGovStationIdentifier")
            DropColumn("dbo.ZipCodes", "WeatherDotGovGridY")
            DropColumn("dbo.ZipCodes", "WeatherDotGOvGridX")
            DropColumn("dbo.ZipCodes", "WeatherDotGovGridId")
        End Sub

    End Class

End Namespace
