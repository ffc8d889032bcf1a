Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.1.3-40302")>  _
    Public NotInheritable Class SetGrantorGranteePartyType
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        ''' <summary>
        ''' Resolves the resource file embedded under this class's full name; the Target getter
        ''' reads its "Target" entry from it.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(SetGrantorGranteePartyType))
        
        ''' <summary>
        ''' Release string stamped on the DBUpdate entry this migration reports.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2018.1.4.0"
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework orders and records applied migrations by this Id, so it must
                ' stay unique and unchanged once deployed.
                Return "201711091852469_2018_1_4"
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' Returning Nothing supplies no source model snapshot for this migration.
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Target is the stored model snapshot that Entity Framework compares against to
                ' detect pending model changes.
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so callers can change it without affecting
                ' later reads.
                Dim descriptions As New List(Of Common.POCO.DBUpdate)
                descriptions.Add(New Common.POCO.DBUpdate("Setting grantor and grantee fee items to default to type 'party'", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
    
        ''' <summary>
        ''' Changes data only; no table or column is altered.
        ''' </summary>
        Public Overrides Sub Up()
            ' The square brackets are part of the stored Code values, not SQL escapes. Rows
            ' already 'p' are unchanged, so a second run does no harm.
            Sql("UPDATE FeeInputs SET [Type] = 'p' WHERE Code IN ('[grantor]','[grantee]')")
        End Sub
        
        Public Overrides Sub Down()
            ' Both codes are set to 't' whatever their type was before Up ran.
            Sql("UPDATE FeeInputs SET [Type] = 't' WHERE Code IN ('[grantor]','[grantee]')")
        End Sub
    End Class
End Namespace
