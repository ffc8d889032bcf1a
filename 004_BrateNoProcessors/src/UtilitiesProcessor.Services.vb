Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

''' <summary>
''' Column metadata, the MelriBex field loader and the date roll that UtilitiesService hands on.
''' </summary>
Partial Public Class UtilitiesProcessor

  Public Function LoadMelriBexField(existingField As MelriBexField) As MelriBexField
    Return _utilitiesDal.Value.LoadMelriBexField(existingField)
  End Function

  ''' <summary>
  ''' Type, length and nullability of the named columns of a table, from INFORMATION_SCHEMA.
  ''' </summary>
  Public Function GetColumnMetadata(tableName As String, columnNames As List(Of String)) As List(Of ColumnMetadata)
    Using context = _NewDataContext()
      Dim raw = context.Database.SqlQuery(Of ColumnMetadataRaw)(
        "SELECT COLUMN_NAME AS ColumnName, DATA_TYPE AS DataType, CHARACTER_MAXIMUM_LENGTH AS MaxLength, IS_NULLABLE AS IsNullableString " &
        "FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = {0}", tableName).ToList
      Return (From c In raw
              Where columnNames Is Nothing OrElse columnNames.Contains(c.ColumnName, StringComparer.OrdinalIgnoreCase)
              Select New ColumnMetadata With {.ColumnName = c.ColumnName,
                                              .DataType = c.DataType,
                                              .MaxLength = c.MaxLength,
                                              .IsNullable = String.Equals(c.IsNullableString, "YES", StringComparison.OrdinalIgnoreCase)}).ToList
    End Using
  End Function

  ''' <summary>
  ''' Moves the recorded, created and modified dates of every document and the dates of every
  ''' receipt by the given number of days, and says how many rows moved.
  ''' </summary>
  Public Function RollDates(days As Integer) As String
    Using context = _NewDataContext()
      Dim documents As Integer = context.Database.ExecuteSqlCommand(
        "UPDATE Documents SET RecordDateTime = DATEADD(day, {0}, RecordDateTime), CreateDateTime = DATEADD(day, {0}, CreateDateTime), LastModDateTime = DATEADD(day, {0}, LastModDateTime)",
        days)
      Dim receipts As Integer = context.Database.ExecuteSqlCommand(
        "UPDATE Receipts SET ReceiptDateTime = DATEADD(day, {0}, ReceiptDateTime)", days)
      Return String.Format("{0} documents and {1} receipts moved {2} days.", documents, receipts, days)
    End Using
  End Function

  ''' <summary>
  ''' Sets the option as SetOption does and records who changed it and when on the same row
  ''' (found by key, and by user and workstation when the criteria name them).
  ''' </summary>
  Public Sub SetOption(criteria As OptionCriteria, auditUser As String)
    SetOption(criteria)
    Using context = _NewDataContext()
      Dim found = context.OptionEntities.Where(Function(o) o.OptionKey = criteria.OptionKey)
      If criteria.UserId.HasValue Then
        Dim userId = criteria.UserId.Value
        found = found.Where(Function(o) o.UserId = userId)
      End If
      If Not String.IsNullOrWhiteSpace(criteria.WorkstationName) Then
        Dim workstation = criteria.WorkstationName
        found = found.Where(Function(o) o.Workstation = workstation)
      End If
      For Each optionEntity In found.ToList
        optionEntity.LastModifiedBy = auditUser
        optionEntity.LastModifiedAt = Now
      Next
      context.SaveChanges()
    End Using
  End Sub

  ''' <summary>
  ''' A context on this processor's database; a blank connection string means the default one, as
  ''' the DAL loaders do.
  ''' </summary>
  Private Function _NewDataContext() As BrateNoDataContext
    If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
    Return New BrateNoDataContext(_connectionString)
  End Function

End Class
