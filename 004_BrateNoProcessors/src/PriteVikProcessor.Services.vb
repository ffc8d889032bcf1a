Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.DataAccess.Data

''' <summary>
''' The vendor database's global options and the e-vendor credential change log, for
''' PriteVikService.
''' </summary>
Partial Public Class PriteVikProcessor

    Public Function DoesCustomerHaveEVndorChangeLogs(customerId As Integer) As Boolean
        Using context As New PriteVikDataContext(_priteVikConnectionString)
            Return context.EVendorCredentialsChangeLogEntities.Any(Function(l) l.CustomerId = customerId)
        End Using
    End Function

    ''' <summary>
    ''' The option's value in the vendor database; an empty string when it is not set.
    ''' </summary>
    Public Function GetGlobalOption(optionKey As String) As String
        Using context As New PriteVikDataContext(_priteVikConnectionString)
            Return If(context.OptionEntities.Where(Function(o) o.OptionKey = optionKey).Select(Function(o) o.OptionValue).ToList.FirstOrDefault, String.Empty)
        End Using
    End Function

    ''' <summary>
    ''' Logs a change of a county's e-vendor credentials, as PostBrateNoUserCredentialChangeLogEntry
    ''' logs a user's; 0 when the customer key is unknown.
    ''' </summary>
    Public Function PostEVendorCredentialChangeLogEntry(customerKey As String, eVendorName As String, changedByUsername As String, encryptedPassword As String, vendorCode As String, vendorUsername As String) As Long
        Dim customerId As Integer = _priteVikDal.Value.GetCustomerIdFromCustomerKey(customerKey)
        If customerId <= 0 Then Return 0
        Using context As New PriteVikDataContext(_priteVikConnectionString)
            Dim logEntry As New EVendorCredentialsChangeLogEntity With {.CustomerId = customerId, .EVendorName = eVendorName, .ChangedByUser = changedByUsername,
                                                                        .EncryptedPassword = encryptedPassword, .VendorCode = vendorCode,
                                                                        .VendorUsername = vendorUsername, .DateStamp = Now}
            context.EVendorCredentialsChangeLogEntities.Add(logEntry)
            context.SaveChanges()
            Return logEntry.CredentialChangeLogId
        End Using
    End Function

End Class
