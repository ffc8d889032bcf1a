' Declares an Entity Framework migration whose Id places it in the migration sequence and whose
' IDBUpdate entry reports a rename of an eRequest order status. EF reads the Id and Target
' metadata to order and record the migration, and calls Up when applying it and Down when
' reverting it.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class UpdateCountyProcessingStatus
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        ''' <summary>
        ''' Resolves the resource file embedded under this class's name for the Target lookup.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(UpdateCountyProcessingStatus))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                ' The doubled quotes put literal quotation marks around the two status names in
                ' the note.
                resultList.Add(New DBUpdate("Updated ""County Processing"" eRequest Order Status to ""In Progress"".", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders migrations by comparing these Id strings and records each applied
                ' migration by this value in its history.
                Return "202309112221575_2023_4_5_0_2"
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Reads the Target entry, the serialized model snapshot stored with this
                ' migration. If the entry is missing, GetString yields Nothing.
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public Overrides Sub Up()
        End Sub
        
        Public Overrides Sub Down()
        End Sub
        
    End Class
    
End Namespace
