Imports Microsoft.Extensions.Configuration

Namespace BrateNo.Common
    ''' <summary>
    ''' Configuration source whose provider copies the source XML file, overlays saved database
    ''' values onto the copy, then exposes only the keys listed in mappings.
    ''' </summary>
    Public Class XmlCopyReplaceConfigurationSource
        Inherits ConfigurationProvider
        Implements IConfigurationSource

        Private copyingFile As String
        Private sourceXmlFile As String
        Private configDatabase As String

        ' Define mappings from configDatabase to Web.config keys
        Private Shared ReadOnly mappings As New Dictionary(Of String, String) From {
        {"KmServer", "kmserver"},
        {"TcServer", "tcserver"},
        {"DefaultClickOnceUrl", "ClickOnceUpdateUrl"},
        {"DefaultBaseUrl", "StandaloneBaseWebServerUrl"},
        {"DefaultBaseDir", "standalonebasedirectory"},
        {"ApplicationNumber", "applicationnumber"},
        {"DefaultConnStr", "EntityFramework"},
        {"glisser_taxpayer_connection_string", "TaxPayerConnection"},
        {"grantor_grantee_name_connection_string", "BrateNoAppEntity"},
        {"ocr_connection_string", "ImageConversionDBConnectionString"},
        {"tyler_securityEntities_connection_string", "SecurityEntities"},
        {"tyler_recordsEntities_connection_string", "RecordsReadOnlyEntities"},
        {"Department20", "department20"},
        {"TREASURER4stowaway", "treasurer4stowaway"},
        {"ADMIN18stowaway", "admin18stowaway"},
        {"ADMIN19stowaway", "admin19stowaway"},
        {"ADMIN20stowaway", "admin20stowaway"},
        {"ClerkPortal", "clerkportal"},
        {"environment", "environment"},
        {"SystemGeneratedPassword", "SystemGeneratedPassword"}
    }

        ' Define keys that should be treated as connection strings
        Private Shared ReadOnly connectionStringKeys As New HashSet(Of String) From {
        "EntityFramework",
        "BrateNoAppEntity",
        "SecurityEntities",
        "RecordsReadOnlyEntities",
        "TaxPayerConnection"
    }

        Public Sub New(copyingFile As String, sourceXmlFile As String, configDatabase As String)
            Me.copyingFile = copyingFile
            Me.sourceXmlFile = sourceXmlFile
            Me.configDatabase = configDatabase
        End Sub

        ' Build the configuration provider
        Public Function Build(ByVal builder As IConfigurationBuilder) As IConfigurationProvider Implements IConfigurationSource.Build
            ' The builder is unused; each call returns a new provider that repeats the copy and
            ' overlay when loaded.
            Return New XmlCopyReplaceConfigurationProvider(copyingFile, sourceXmlFile, configDatabase)
        End Function

        ' Custom configuration provider
        Private Class XmlCopyReplaceConfigurationProvider
            Inherits ConfigurationProvider

            Private copyingFile As String
            Private sourceXmlFile As String
            Private configDatabase As String

            Public Sub New(copyingFile As String, sourceXmlFile As String, configDatabase As String)
                Me.copyingFile = copyingFile
                Me.sourceXmlFile = sourceXmlFile
                Me.configDatabase = configDatabase
            End Sub

            ' Load the configuration data
            Public Overrides Sub Load()
                ' Copy the source XML file to the target file
                Helper.CopyAppSettingsFromSourceXmlFile(Me.sourceXmlFile, Me.copyingFile)

                ' Replace XML element values based on the database configuration in the configDatabase SQL Server database
                ReplaceElementValuesFromConfigDatabaseSqlServer(Me.copyingFile, Me.configDatabase)

                ' Load the configuration data from the target file
                LoadFromXmlFile(Me.copyingFile)
            End Sub

            ' Replace XML element values based on the database configuration in SQL Server database
            Private Sub ReplaceElementValuesFromConfigDatabaseSqlServer(targetFilePath As String, configDatabase As String)
                ' Edits the copied file in place, so it must follow the copy and precede the read,
                ' or the saved values would be lost or never loaded.
                Helper.replaceXMLElementsFromSavedClientSettingsSqlserver(targetFilePath, configDatabase)
            End Sub

            ' Load the configuration data from an XML file
            Private Sub LoadFromXmlFile(xmlFilePath As String)
                Dim configData = System.Xml.Linq.XDocument.Load(xmlFilePath)
                ' The file must contain configuration/appSettings; otherwise appSettings is
                ' Nothing and the loop below throws.
                Dim appSettings = configData.Element("configuration").Element("appSettings")

                ' Populate data based on mappings
                For Each mapping In mappings
                    ' Looks up the file by the mapped name but stores under the mapping key, e.g.
                    ' file key "kmserver" becomes Data("KmServer"). The first matching add wins,
                    ' and a match without a value attribute throws.
                    Dim elementValue = appSettings.Elements("add").FirstOrDefault(Function(e) e.Attribute("key")?.Value = mapping.Value)?.Attribute("value").Value

                    ' Keys absent from the file get no entry, so they read as Nothing rather than
                    ' empty.
                    If elementValue IsNot Nothing Then
                        If connectionStringKeys.Contains(mapping.Key) Then
                            ' Handle connection strings
                            Data(mapping.Key) = elementValue
                        Else
                            ' Handle regular values
                            Data(mapping.Key) = elementValue
                        End If
                    End If
                Next
            End Sub

        End Class

    End Class
End Namespace
