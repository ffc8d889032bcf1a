' Widens the FieldName column of eRequestPDFFields from 25 to 100 non-Unicode characters while
' keeping it required, and Down narrows it back. As in the neighbouring migrations, it exposes
' Entity Framework's Id and model snapshot and reports one DBUpdate description for
' RELEASE_VERSION.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations

    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class IncreaseFieldNameLength
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(IncreaseFieldNameLength))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306091528346_2023_3_6_0_5"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                ' Reads the serialized model snapshot that Entity Framework compares against the
                ' current model when it works out the next migration.
                Return Me.Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list = New List(Of DBUpdate)
                list.Add(New DBUpdate("Increased size of FieldName column in eRequestPDFFields", RELEASE_VERSION))
                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            AlterColumn("dbo.eRequestPDFFields", "FieldName", Function(c) c.[String](nullable:=False, maxLength:=100, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Narrowing back to 25 only succeeds if every stored name fits. For example, a
            ' 40-character FieldName saved after Up would make the database reject the change
            ' rather than truncate it.
            AlterColumn("dbo.eRequestPDFFields", "FieldName", Function(c) c.[String](nullable:=False, maxLength:=25, unicode:=False))
        End Sub
    End Class
End Namespace
