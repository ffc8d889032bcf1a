' Reads and updates a master database of counties, users, history and document-alert settings.
' Every method builds its own IDocMasterDBContext from the stored connection string and disposes
' it before returning, so no entity tracking or state carries over between calls. Look-ups by
' county key use SingleOrDefault, which returns the type default when nothing matches and throws
' when more than one county shares a key. Entities returned by the read methods are detached from
' any context once the method ends, so changing them saves nothing unless another method here
' writes the value back.
Namespace DAL
Public Class iDocMasterDal
    ''' <summary>
    ''' Used to open a new context in each method; it is set once in the constructor and never
    ''' reassigned.
    ''' </summary>
    Private ReadOnly _connectionString As String

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Stores the connection string as given without checking or opening it, so a bad value only
    ''' surfaces on the first database call.
    ''' </summary>
    <Common.Core.Attributes.ExcludeFromCodeCoverage()>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Adds the entity as new and saves at once, so each call writes its own row in a separate
    ''' save.
    ''' </summary>
    Public Sub AddDocumentAlertHistory(documentAlert As Common.Entities.iDocMaster.DocumentAlertHistoryEntity)
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            _iDocMasterDBContext.DocumentAlertHistoryEntities.Add(documentAlert)
            _iDocMasterDBContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Checks general history rows of the document type for the county; Any lets the database
    ''' answer with an existence test instead of loading the matching ids.
    ''' </summary>
    Public Function DoesDocumentHaveHistory(countyId As Integer, iDocDocumentID As Integer) As Boolean
        Dim _historyType As Integer = 1 ' Documents = 1
        Dim _historyRecordExists As Boolean
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _historyRecordExists = (From he In _iDocMasterDBContext.HistoryEntities
                                    Where he.CountyId = countyId _
                                        And he.ItemId = iDocDocumentID _
                                        And he.Type = _historyType
                                    Select he.Id).Any()
        End Using

        Return _historyRecordExists
    End Function

    ''' <summary>
    ''' Matches purchase history on DocId, while the image variant below matches on ImageId in the
    ''' same table.
    ''' </summary>
    Public Function DoesDocumentHavePurchaseHistory(countyId As Integer, iDocDocumentID As Integer) As Boolean
        Dim _purchaseHistoryRecordExists As Boolean

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            _purchaseHistoryRecordExists = (From phe In _iDocMasterDBContext.PurchaseHistoryEntities
                                            Where phe.CountyId = countyId _
                                                And phe.DocId = iDocDocumentID
                                            Select phe.Id).Any
        End Using

        Return _purchaseHistoryRecordExists
    End Function

    ''' <summary>
    ''' Uses the same history table and ItemId column as the document check, so only the Type value
    ''' tells an image record from a document record with the same id.
    ''' </summary>
    Public Function DoesImageHaveHistory(countyId As Integer, iDocDocumentID As Integer) As Boolean
        Dim _historyType As Integer = 2 ' images = 2
        Dim _historyRecordExists As Boolean
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _historyRecordExists = (From he In _iDocMasterDBContext.HistoryEntities
                                    Where he.CountyId = countyId _
                                        And he.ItemId = iDocDocumentID _
                                        And he.Type = _historyType
                                    Select he.Id).Any()
        End Using

        Return _historyRecordExists
    End Function

    ''' <summary>
    ''' Returns True as soon as one purchase row has this county and image id; no rows gives False.
    ''' </summary>
    Public Function DoesImageHavePurchaseHistory(countyId As Integer, imageId As Integer) As Boolean
        Dim _purchaseHistoryRecordExists As Boolean

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            _purchaseHistoryRecordExists = (From phe In _iDocMasterDBContext.PurchaseHistoryEntities
                                            Where phe.CountyId = countyId _
                                                    And phe.ImageId = imageId
                                            Select phe.Id).Any()
        End Using

        Return _purchaseHistoryRecordExists
    End Function

    ''' <summary>
    ''' Looks up the county row by key and returns its Id; an unknown key gives 0, so callers cannot
    ''' tell a missing county from one whose id is 0.
    ''' </summary>
    Public Function GetCustomerId(countyKey As String) As Integer
        Dim _customerId As Integer
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _customerId = (From ce In _iDocMasterDBContext.CountyEntities
                           Where ce.Key = countyKey
                           Select ce.Id).SingleOrDefault()
        End Using

        Return _customerId
    End Function

    ''' <summary>
    ''' Projects only the server and database name into a new connection-info object; an unknown key
    ''' returns Nothing rather than an empty object.
    ''' </summary>
    Public Function GetCountyConnectionInfo(countyKey As String) As Common.POCO.iDocMaster.iDocCountyConnectionInfo
        Dim _iDocCountyConnectionInfo As Common.POCO.iDocMaster.iDocCountyConnectionInfo
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _iDocCountyConnectionInfo = (From ce In _iDocMasterDBContext.CountyEntities
                                         Where ce.Key = countyKey
                                         Select New Common.POCO.iDocMaster.iDocCountyConnectionInfo With {.DatabaseServer = ce.DatabaseServer, .DatabaseName = ce.DatabaseName}) _
                                        .SingleOrDefault
        End Using

        Return _iDocCountyConnectionInfo
    End Function

    ''' <summary>
    ''' gets the datyabase password used for the provided county
    ''' </summary>
    ''' <param name="countyId">the county for which to retrieve database password</param>
    ''' <returns>dby password as a string
    ''' </returns>
    Public Function GetCountyDatabasePassword(countyId As Integer) As String
        ' Takes the encrypted password from the change-log row with the highest
        ' CountyPasswordChangeLogId for this county, treating the newest log id as the current
        ' password.
        Dim _databasePassword As String
        Dim _repsonse As String = Nothing

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            _databasePassword = (From ce In _iDocMasterDBContext.CountyPasswordChangeLogEntities
                                 Where ce.CountyId = countyId
                                 Order By (ce.CountyPasswordChangeLogId) Descending
                                 Select ce.EncryptedPassword).FirstOrDefault

            ' A missing or blank stored value skips decryption and leaves the result Nothing.
            If Not String.IsNullOrWhiteSpace(_databasePassword) Then
                Dim _se As New BrateNoSecUtil.Security
                ' NUL characters are removed and the text trimmed after decryption, so callers get
                ' the password without embedded NULs or surrounding whitespace.
                _repsonse = _se.Decrypt(_databasePassword, "").Replace(vbNullChar, String.Empty).Trim()
            End If

        End Using

        Return _repsonse
    End Function

    ''' <summary>
    ''' Returns the county's image path, or Nothing when the key matches no county.
    ''' </summary>
    Public Function GetCountyImagePath(countyKey As String) As String
        Dim _countyImagepath As String
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _countyImagepath = (From ce In _iDocMasterDBContext.CountyEntities
                                Where ce.Key = countyKey
                                Select ce.ImagePath).SingleOrDefault()
        End Using

        Return _countyImagepath
    End Function

    ''' <summary>
    ''' Active is nullable, so the IsNot Nothing test makes counties with no Active value count as
    ''' inactive; both flags must be true for a county to be listed.
    ''' </summary>
    Public Function GetAllDocAlertCounties() As List(Of Common.Entities.iDocMaster.CountyEntity)
        Dim _counties As List(Of Common.Entities.iDocMaster.CountyEntity)

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            _counties = (From ce In _iDocMasterDBContext.CountyEntities
                         Where ce.LicensedForDocumentAlerts AndAlso ce.Active IsNot Nothing AndAlso ce.Active
                         Select ce).ToList()
        End Using

        Return _counties
    End Function

    ''' <summary>
    ''' Builds one DocumentAlert per live setting: a setting counts if it was added before the
    ''' current time, has no removal date and belongs to the county.
    ''' </summary>
    Public Function GetDocumentAlertSettings(countyId As Integer) As List(Of Common.POCO.iDocMaster.DocumentAlert)
        Dim _documentAlerts As New List(Of Common.POCO.iDocMaster.DocumentAlert)
        Dim _alerts As List(Of Common.Entities.iDocMaster.UserDocumentAlertSettingEntity)
        Dim _alertFields As List(Of Common.Entities.iDocMaster.UserDocumentAlertSettingFieldEntity)
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _alerts = (From alert In _iDocMasterDBContext.UserDocumentAlertSettingEntities
                       Where alert.DateAdded < Now _
                               AndAlso alert.DateRemoved Is Nothing _
                               AndAlso alert.CountyId = countyId
                       Select alert).ToList()

            ' Runs one field query per setting inside the same context, so ten settings cost
            ' eleven queries in total.
            For Each _alertsetting In _alerts
                _alertFields = (From ce In _iDocMasterDBContext.UserDocumentAlertSettingFieldEntities
                                Where ce.UserDocumentAlertSettingId = _alertsetting.UserDocumentAlertSettingId
                                Select ce).ToList
                ' A setting with no field rows is left out of the result, so a county whose
                ' settings all lack fields gets an empty list.
                If _alerts.Count > 0 AndAlso _alertFields.Count > 0 Then
                    _documentAlerts.Add(New Common.POCO.iDocMaster.DocumentAlert With
                                        {
                                            .AlertSetting = _alertsetting,
                                            .AlertSettingFields = _alertFields
                                        })
                End If
            Next

        End Using

        Return _documentAlerts

    End Function

    ''' <summary>
    ''' Returns the user whose Id matches, or Nothing when there is none.
    ''' </summary>
    Public Function GetUserById(userId As Integer) As Common.Entities.iDocMaster.UserEntity
        Dim _user As Common.Entities.iDocMaster.UserEntity
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _user = (From u In _iDocMasterDBContext.UserEntities
                     Where u.Id = userId
                     Select u).SingleOrDefault()
        End Using

        Return _user
    End Function

    ''' <summary>
    ''' Returns the county's exclusion text as stored, or Nothing for an unknown key.
    ''' </summary>
    Public Function GetDocAlertExclusions(countyKey As String) As String
        Dim _docAlertExclusions As String
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _docAlertExclusions = (From ce In _iDocMasterDBContext.CountyEntities
                                   Where ce.Key = countyKey
                                   Select ce.DocAlertExclusions).SingleOrDefault()
            'Updating the cached datastore forces the Last Document ALert data 
            'elements to be recast so they can be used in the next call.
            _iDocMasterDBContext.SaveChanges()
        End Using

        Return _docAlertExclusions
    End Function

    ''' <summary>
    ''' Returns Nothing both when the key matches no county and when the county has no last alert
    ''' date stored.
    ''' </summary>
    Public Function GetLastDocAlertDate(countyKey As String) As Date?
        Dim _LastModifiedDate As Date?
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _LastModifiedDate = (From ce In _iDocMasterDBContext.CountyEntities
                                 Where ce.Key = countyKey
                                 Select ce.LastDocAlert).SingleOrDefault()
            'Updating the cached datastore forces the Last Document ALert data 
            'elements to be recast so they can be used in the next call.
            _iDocMasterDBContext.SaveChanges()

        End Using

        Return _LastModifiedDate

    End Function

    ''' <summary>
    ''' When no county has the key, SaveChanges still runs but has no changes to write, so the call
    ''' quietly does nothing.
    ''' </summary>
    Public Sub SetCountyLastHistoricalSyncTime(syncTime As Date, countyKey As String)
        Dim _county As Common.Entities.iDocMaster.CountyEntity

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _county = (From ce In _iDocMasterDBContext.CountyEntities
                       Where ce.Key = countyKey
                       Select ce).SingleOrDefault()
            If _county IsNot Nothing Then
                _county.LastHistoricalSync = syncTime
            End If
            _iDocMasterDBContext.SaveChanges()

        End Using
    End Sub

    ''' <summary>
    ''' Overwrites the county's display-dates text with the value given, including Nothing, and
    ''' saves it in the same context.
    ''' </summary>
    Public Sub SetCountyDisplayDates(countyKey As String, displayDates As String)
        Dim _county As Common.Entities.iDocMaster.CountyEntity

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _county = (From ce In _iDocMasterDBContext.CountyEntities
                       Where ce.Key = countyKey
                       Select ce).SingleOrDefault()
            If _county IsNot Nothing Then
                _county.DisplayDates = displayDates
            End If
            _iDocMasterDBContext.SaveChanges()

        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as the historical sync setter, but writes LastiDocSync.
    ''' </summary>
    Public Sub SetCountyLastIDocSyncTime(syncTime As Date, countyKey As String)
        Dim _county As Common.Entities.iDocMaster.CountyEntity

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _county = (From ce In _iDocMasterDBContext.CountyEntities
                       Where ce.Key = countyKey
                       Select ce).SingleOrDefault()
            If _county IsNot Nothing Then
                _county.LastiDocSync = syncTime
            End If
            _iDocMasterDBContext.SaveChanges()

        End Using
    End Sub

    ''' <summary>
    ''' Stores the date that GetLastDocAlertDate reads back; an unknown key saves nothing.
    ''' </summary>
    Public Sub SetLastDocAlertDate(countyKey As String, lastDate As Date)
        Dim _county As Common.Entities.iDocMaster.CountyEntity

        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)

            _county = (From ce In _iDocMasterDBContext.CountyEntities
                       Where ce.Key = countyKey
                       Select ce).SingleOrDefault()
            If _county IsNot Nothing Then
                _county.LastDocAlert = lastDate
            End If
            _iDocMasterDBContext.SaveChanges()

        End Using
    End Sub

    ''' <summary>
    ''' Unlike the other key look-ups, this one joins change-log rows to counties and compares keys
    ''' in upper case, so the key match ignores case.
    ''' </summary>
    Public Function GetCountyDatabaseUsername(countyKey As String) As String
        Dim _username As String
        Using _iDocMasterDBContext = New Data.IDocMasterDBContext(_connectionString)
            ' Orders by UpdatedOn, whereas the password look-up orders by log id, so the two can
            ' come from different rows if those orders disagree.
            _username = (From cl In _iDocMasterDBContext.CountyPasswordChangeLogEntities
                         Join c In _iDocMasterDBContext.CountyEntities On cl.CountyId Equals c.Id
                         Where c.Key.ToUpper = countyKey.ToUpper
                         Order By cl.UpdatedOn Descending
                         Select cl.Username).FirstOrDefault

            ' When no log row exists or its username is blank, a fixed default name is returned
            ' instead of Nothing.
            If String.IsNullOrWhiteSpace(_username) Then
                _username = "BrateNoServer"
            End If
        End Using

        Return _username
    End Function


End Class
End Namespace
