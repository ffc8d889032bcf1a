' Adds a nullable ReceivedDate datetime column to dbo.Documents as an Entity Framework migration,
' and reports one update description tagged with the release version constant; Down drops the
' column again.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
Partial Public NotInheritable Class AddDocumentsReceivedDate
    Inherits DbMigration
    Implements IDBUpdate

    Private Const RELEASE_VERSION as String = "2021.2.5.0"
    
    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of DBUpdate)
            descriptions.Add(new DBUpdate("Added received date to documents table.",RELEASE_VERSION))
            Return descriptions
        End Get
    End Property

    Public Overrides Sub Up()
        ' No default value is given, so rows already in the table hold NULL in this column.
        AddColumn("dbo.Documents", "ReceivedDate", Function(c) c.DateTime())
    End Sub
    
    Public Overrides Sub Down()
        DropColumn("dbo.Documents", "ReceivedDate")
    End Sub
End Class
End Namespace
