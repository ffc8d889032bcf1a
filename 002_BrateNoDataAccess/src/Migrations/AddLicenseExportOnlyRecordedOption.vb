' Adds a global license_export_only_recorded option that defaults to False. It switches the option
' to True when the stored license_control_type equals LicenseRecording.Welvavik. The metadata and
' UpdateDescriptions follow the same pattern as the other migrations here.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.1.3-40302")>  _
    Public NotInheritable Class AddLicenseExportOnlyRecordedOption
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddLicenseExportOnlyRecordedOption))
        
        Private Const RELEASE_VERSION As String = "2018.1.3.0"
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201710302055111_2018_1_3_1"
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
        
        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of Common.POCO.DBUpdate)
                descriptions.Add(New Common.POCO.DBUpdate("Adding Export only Recorded Licenses option for Marriage Licenses", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property
    
        Public Overrides Sub Up()
            Dim sb As New StringBuilder
            ' The row is inserted with DeptID and UserID of 0 in its own statement first, so the
            ' conditional update below has a row to change.
            Sql("INSERT INTO OPTIONS (DeptID, UserID, OptionKey, OptionValue) VALUES (0, 0, 'license_export_only_recorded', 'False')")
            ' The enum value is concatenated into the SQL text. If no license_control_type row
            ' exists, the subquery yields NULL, the comparison is not true, and the option stays
            ' False.
            sb.AppendLine("IF (Select OptionValue FROM Options WHERE OptionKEy = 'license_control_type') = " & LicenseRecording.Welvavik)
            sb.AppendLine("BEGIN")
            SB.AppendLine("UPDATE Options SET OptionValue = 'True' WHERE OptionKey = 'license_export_only_recorded'")
            sb.AppendLine("END")
            ' IF, BEGIN and END are joined into one string so they run together as a single batch.
            Sql(sb.ToString)
        End Sub
        
        ''' <summary>
        ''' Nothing is rolled back here, so the inserted option row remains after Down.
        ''' </summary>
        Public Overrides Sub Down()
            
        End Sub
    End Class
End Namespace
