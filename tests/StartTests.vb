Imports System.IO
Imports Xunit

''' <summary>
''' The program's start (modMain): the database the login picks, and the options the program reads
''' through the OleDb connection it shares.
''' </summary>
Public Class StartTests

    ''' <summary>Makes a fresh database and selects it as the login does.</summary>
    Private Shared Sub SelectFreshDatabase()
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = TestDatabase.Create()}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        Assert.True(modMain.SetDatabase("(local)", "BrateNo"))
    End Sub

    <Fact>
    Public Sub OptionsKeepOfficeWorkstationAndUserApart()
        SelectFreshDatabase()

        modMain.AppOptions.SetOption("resource_path", "/srv/office")
        modMain.AppOptions.SetOptionByWorkstation("resource_path", "/srv/station")
        modMain.AppOptions.SetOptionByUser("resource_path", 7, "/srv/user")
        modMain.AppOptions.SetOption("resource_path", "/srv/office2")

        Assert.Equal("/srv/office2", modMain.AppOptions.GetOption("resource_path"))
        Assert.Equal("/srv/station", modMain.AppOptions.GetOptionByWorkstation("resource_path"))
        Assert.Equal("/srv/user", modMain.AppOptions.GetOptionByUser("resource_path", 7))
        Assert.Equal("", modMain.AppOptions.GetOptionByUser("resource_path", 8))
    End Sub

    <Fact>
    Public Sub OptionSetInATransactionIsGoneAfterRollback()
        SelectFreshDatabase()

        Using transaction = modMain.SharedConnection.BeginTransaction()
            modMain.AppOptions.SetOption("next_receipt_number", "1001", Nothing, transaction)
            Assert.Equal("1001", modMain.AppOptions.GetOption("next_receipt_number"))
            transaction.Rollback()
        End Using

        Assert.Equal("", modMain.AppOptions.GetOption("next_receipt_number"))
    End Sub

End Class
