' Data-only migration that rewrites the Name of one eRequestDocumentStatuses row to match the
' Description of the AwaitingAssignment enum member. Up builds a single UPDATE statement from that
' enum at run time. Down is empty, so reverting leaves the new name in place.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums


Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_3_5_0_5
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2023_3_5_0_5))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306022146245_2023_3_5_0_5"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Update eRequestDocumentStatus description", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        ''' <summary>
        ''' The enum's integer value selects the row by eRequestDocumentStatusId, and its
        ''' description supplies the text. Both are read when Up runs, so a later change to the
        ''' description does not reach databases that already applied this migration.
        ''' </summary>
        Public Overrides Sub Up()
            'do not remove this!!!!
            Sql(String.Format("UPDATE eRequestDocumentStatuses SET Name = '{0}' WHERE eRequestDocumentStatusId = {1}", EnumHelpers.GetEnumDescription(ERequestOrderRequestStatuses.AwaitingAssignment), CInt(ERequestOrderRequestStatuses.AwaitingAssignment)))
        End Sub

        ''' <summary>
        ''' Left empty, so rolling back past this migration restores nothing, and the row keeps the
        ''' enum-derived name.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
