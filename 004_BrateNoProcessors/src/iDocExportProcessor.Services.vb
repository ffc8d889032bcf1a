''' <summary>
''' The sync-history check iDocExportService hands on.
''' </summary>
Partial Public Class iDocExportProcessor

  ''' <summary>
  ''' Whether the vendor database holds iDoc sync notifications of the customer, asked through
  ''' PriteVikProcessor on this processor's connection.
  ''' </summary>
  Public Function DoesCustomerHaveiDocSyncHistory(customerId As Integer) As Boolean
    Return New PriteVikProcessor(_connectionString).DoesCustomerHaveiDocSyncHistory(customerId, _debugMode)
  End Function

End Class
