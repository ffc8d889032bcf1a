' Empty Entity Framework 6 migration whose only effect is to record a fresh model snapshot in the
' migration history. Up and Down change no schema. EF still stores the Id and compares later
' models against the Target resource, and UpdateDescriptions still reports a "Model Sync" entry.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums


Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_3_5_0_ModelSync1
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2023_3_5_0_ModelSync1))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' 202306022035000 falls between _2023_3_5_0_3 (202306021815349) and _2023_3_5_0_4
                ' (202306022037310), so EF runs this migration between those two.
                Return "202306022035000_2023_3_5_0_ModelSync1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' This snapshot is what gives the migration its effect, since EF uses it to decide
                ' that no model changes are pending.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Model Sync", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        ''' <summary>
        ''' No operations here, so applying or reverting only adds or removes this migration's
        ''' history row.
        ''' </summary>
        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
