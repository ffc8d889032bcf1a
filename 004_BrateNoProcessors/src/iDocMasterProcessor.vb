' Exposes county lookups, document-alert settings and sync timestamps held in a master database,
' mostly by forwarding to one lazily created data-access object. Only a constructor taking the
' master connection string exists, and the loader always passes that string on.
' GetCountyConnectionString is the one method with logic of its own: it combines several
' master-database lookups into a SQL Server connection string for a single county.
Imports BrateNo.Common.Entities.iDocMaster
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.POCO.iDocMaster
Imports System.Data.SqlClient
Imports BrateNo.Common.Core
Public Class iDocMasterProcessor

    ''' <summary>
    ''' Created on first Value access, and every public method goes through it.
    ''' </summary>
    Private iDocMasterDal As Lazy(Of iDocMasterDal)

    Private ReadOnly _iDocMasterConnectionString As String

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New(iDocMasterConnectionString As String)
        'This init function will be called on Web Services.
        _iDocMasterConnectionString = iDocMasterConnectionString
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub _InitializeDals()
        iDocMasterDal = New Lazy(Of iDocMasterDal)(Function() _LoadiDocMasterDal())
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadiDocMasterDal() As iDocMasterDal
        ' Unlike the other processors there is no parameterless fallback, so a blank string is
        ' passed through as it is.
        Return New iDocMasterDal(_iDocMasterConnectionString)
    End Function

    Public Sub AddDocumentAlertHistory(documentAlert As DocumentAlertHistoryEntity)
        iDocMasterDal.Value.AddDocumentAlertHistory(documentAlert)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetCustomerId(countyKey As String) As Integer
        Return iDocMasterDal.Value.GetCustomerId(countyKey)
    End Function

    ''' <summary>
    ''' Returns an empty string when no connection info is found for the key. All four lookups still
    ''' run first, and GetCustomerId resolves the id that the password lookup needs.
    ''' </summary>
    Public Function GetCountyConnectionString(countyKey As String, defaultPassword As String) As String
        Dim connectionString As String = String.Empty
        Dim connectionInfo As iDocCountyConnectionInfo = iDocMasterDal.Value.GetCountyConnectionInfo(countyKey)
        Dim userName As String = iDocMasterDal.Value.GetCountyDatabaseUsername(countyKey)
        Dim customerId As Integer = GetCustomerId(countyKey)
        Dim password As String = iDocMasterDal.Value.GetCountyDatabasePassword(customerId)
        ' A blank stored password falls back to the default supplied by the caller.
        If String.IsNullOrWhiteSpace(password) Then password = defaultPassword

        If connectionInfo IsNot Nothing Then
            Dim conBuilder As New SqlConnectionStringBuilder()
            conBuilder.DataSource = connectionInfo.DatabaseServer
            ' Uses SQL Server authentication with the looked-up user name and password rather than
            ' Windows authentication. The builder quotes any value that contains separators when
            ' it forms the string.
            conBuilder.IntegratedSecurity = False
            conBuilder.InitialCatalog = connectionInfo.DatabaseName
            conBuilder.UserID = userName
            conBuilder.Password = password
            connectionString = conBuilder.ConnectionString
        End If

        Return connectionString
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetCountyImagePath(countyKey As String) As String
        Return iDocMasterDal.Value.GetCountyImagePath(countyKey)
    End Function

    Public Function GetAllDocAlertCounties() As List(Of CountyEntity)
        Return iDocMasterDal.Value.GetAllDocAlertCounties
    End Function

    Public Function GetDocumentAlertSettings(CountyId As Integer) As List(Of DocumentAlert)
        Return iDocMasterDal.Value.GetDocumentAlertSettings(CountyId)
    End Function

    Public Function GetUserById(userId As Integer) As UserEntity
        Return iDocMasterDal.Value.GetUserById(userId)
    End Function

    Public Sub SetCountyDisplayDates(countyKey As String, displayDates As String)
        iDocMasterDal.Value.SetCountyDisplayDates(countyKey, displayDates)
    End Sub

    ''' <summary>
    ''' Records the time of a current-data sync, while the historical sync time below is stored
    ''' separately. Both setters take the time before the county key, unlike the other setters here.
    ''' </summary>
    Public Sub SetCountyLastIDocSyncTime(syncTime As DateTime, countyKey As String)
        iDocMasterDal.Value.SetCountyLastIDocSyncTime(syncTime, countyKey)
    End Sub

    Public Sub SetCountyLastHistoricalSyncTime(syncTime As DateTime, countyKey As String)
        iDocMasterDal.Value.SetCountyLastHistoricalSyncTime(syncTime, countyKey)
    End Sub

    Public Function GetDocAlertExclusions(countyKey As String) As String
        Return iDocMasterDal.Value.GetDocAlertExclusions(countyKey)
    End Function

    Public Function GetLastDocAlertDate(countyKey As String) As Nullable(Of DateTime)
        Return iDocMasterDal.Value.GetLastDocAlertDate(countyKey)
    End Function

    ''' <summary>
    ''' Pairs with GetLastDocAlertDate above, which returns a nullable date for the same county key.
    ''' </summary>
    Public Sub SetLastDocAlertDate(countyKey As String, lastDate As DateTime)
        iDocMasterDal.Value.SetLastDocAlertDate(countyKey, lastDate)
    End Sub

End Class
