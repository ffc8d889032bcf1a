' Declares a migration whose Up and Down are both empty, so applying or reverting it changes no
' schema; it still reports one update description tagged with the release version constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
Partial Public NotInheritable Class ModelSyncPatch
    Inherits DbMigration
    Implements IDBUpdate

    Private Const RELEASE_VERSION as String = "2021.1.5.0"
    
    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of DBUpdate)
            descriptions.Add(new DBUpdate("Patch migration model sync",RELEASE_VERSION))
            Return descriptions
        End Get
    End Property

    Public Overrides Sub Up()
    End Sub
    
    Public Overrides Sub Down()
    End Sub
End Class
End Namespace
