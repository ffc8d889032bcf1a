' The repository's connection and folders, as the label layouts and updates read them.
Namespace Utilities.Repository

    ''' <summary>The connection string the repository's reads go through, handed on by its callers.</summary>
    Public Module RepositoryConnection
        Public Property ConnectionString As String

        Public Sub CreateConnectionString(ByVal connectionString As String)
            RepositoryConnection.ConnectionString = connectionString
        End Sub
    End Module

    ''' <summary>The office's folders.</summary>
    Public NotInheritable Class Paths
        ''' <summary>The resource folder (option resource_path), which holds the Labels folder.</summary>
        Public Shared ReadOnly Property DocurProResourcePath As String
            Get
                Return Options.GetValueFromOptions(Utilities.Keys.Resources.BrateNoResourcePath)
            End Get
        End Property
    End Class

End Namespace
