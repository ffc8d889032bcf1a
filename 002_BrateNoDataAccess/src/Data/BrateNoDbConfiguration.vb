Namespace Data

    ''' <summary>
    ''' Entity Framework finds this configuration beside the contexts: every context of this part
    ''' runs on the SQLite database files that stubs/SqlServer stands in with for SQL Server, under
    ''' the folder that My.Settings.DataFolder names.
    ''' </summary>
    Public Class BrateNoDbConfiguration
        Inherits Global.SqlServer.TsqlOnSqliteConfiguration

        Public Sub New()
            BrateNoDatabase.UseDataFolderSetting()
            AddInterceptor(New NewDatabaseInterceptor())
        End Sub

    End Class

End Namespace
