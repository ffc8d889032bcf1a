Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    ''' <summary>
    ''' Widens PartyAddresses.Zip to the same 15 characters used for Customers and ZipCodes.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_4_0_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        ''' <summary>
        ''' Looks up resources stored with this migration type, which is where the Target model
        ''' snapshot below is read from.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_4_0_2))
        ''' <summary>
        ''' Release tag attached to the change description that UpdateDescriptions reports.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The timestamp orders this after _2024_1_4_0_1 and before _2024_1_4_0_3.
                Return "202311171614225_2024_1_4_0_2"
            End Get
        End Property
        
        Private ReadOnly Property Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                ' Returning Nothing means no separate source model snapshot is supplied for this
                ' migration.
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                ' Reads the model snapshot stored under the "Target" resource key, which describes
                ' the model as it stands after Up runs.
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so a caller that changes it does not affect
                ' later reads.
                Dim l As New List(Of DBUpdate)
                l.Add(New DBUpdate("Increased size of Zip field in PartyAddresses.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' Only the maximum length changes, so a 12-character postal code, which a 10-character
            ' limit would reject, now fits.
            AlterColumn("dbo.PartyAddresses", "Zip", Function(c) c.String(maxLength:=15))
        End Sub
        
        Public Overrides Sub Down()
            ' Rolling back fails if any PartyAddresses Zip is 11 to 15 characters long, since
            ' those values no longer fit in 10.
            AlterColumn("dbo.PartyAddresses", "Zip", Function(c) c.String(maxLength:=10))
        End Sub
    End Class
End Namespace
