' Adds a required PackageRejectionReason column to eRequests and lets AnnotationData in
' ePackageAnnotations hold nulls. The work is done as an Entity Framework migration. Entity
' Framework finds the migration through its Id and its Target snapshot. It runs Up to apply the
' two changes and Down to undo them in reverse order. UpdateDescriptions reports the change,
' tagged with RELEASE_VERSION, through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class AddPackageRejectionReason
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPackageRejectionReason))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2025.4.2.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sets where the migration falls in Entity Framework's ordering and is
                ' stored in its history, so it must not change after deployment.
                Return "202510311641060_2025_4_2_0_1_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

#Region "7.4 Update - Describe each item that you added and prefix it with a letter."
        Public ReadOnly Property UpdateDescriptions() As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                'dpuat-1679
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Add column to eRequests to store auto-rejection reason", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
#End Region

        Public Overrides Sub Up()
            'dpuat-1679
            AddColumn("dbo.eRequests", "PackageRejectionReason", Function(c) c.String(nullable:=False, maxLength:=250, unicode:=False))
            ' Binary() without a nullable argument makes the column nullable, and without a
            ' maxLength it maps to varbinary(max) on SQL Server.
            AlterColumn("dbo.ePackageAnnotations", "AnnotationData", Function(c) c.Binary())
        End Sub

        ''' <summary>
        ''' Steps run in the opposite order to Up.
        ''' </summary>
        Public Overrides Sub Down()
            ' Restoring NOT NULL fails if any row holds a NULL AnnotationData by then, so data
            ' written after Up can block reverting.
            AlterColumn("dbo.ePackageAnnotations", "AnnotationData", Function(c) c.Binary(nullable:=False))
            DropColumn("dbo.eRequests", "PackageRejectionReason")
        End Sub
    End Class
End Namespace
