Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

''' <summary>
''' The title event log and the Taxwise lookup of several titles that TitlesService hands on.
''' </summary>
Partial Public Class TitlesProcessor

  ''' <summary>
  ''' The title's event log, newest first.
  ''' </summary>
  Public Function GetEventLogs(titleId As Integer) As List(Of TitleEventLogEntity)
    Using context = _NewDataContext()
      Return context.TitlesEventLogEntities.Where(Function(e) e.TitleId = titleId).OrderByDescending(Function(e) e.EventDateTime).ToList
    End Using
  End Function

  ''' <summary>
  ''' Looks up each title number with GetTaxwiseTitle; numbers with no title are left out.
  ''' </summary>
  Public Function GetTaxwiseTitles(titleNumbers As String()) As TaxwiseTitles
    Dim result As New TaxwiseTitles
    For Each titleNumber As String In titleNumbers
      Dim title As TaxwiseTitle = GetTaxwiseTitle(titleNumber)
      If title IsNot Nothing Then result.Titles.Add(title)
    Next
    result.EventDateTime = Now.ToString
    result.Success = "True"
    Return result
  End Function

  ''' <summary>
  ''' A context on this processor's database; a blank connection string means the default one, as
  ''' the DAL loaders do.
  ''' </summary>
  Private Function _NewDataContext() As BrateNoDataContext
    If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
    Return New BrateNoDataContext(_connectionString)
  End Function

End Class
