' Reads vehicle model lookups and title event log entries for the titles data layer. Each method
' opens its own data context from the shared connection string and disposes it before returning.
' The search-control method builds sorted display items from model rows, optionally merged with
' model codes stored on titles. The other methods return a single matching row, or Nothing when no
' row matches.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class TitlesDal

        Public Function GetModelsForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
            Using _sqlDataProvider = New BrateNoDataContext(_connectionString)
                ' With this flag set, model codes used on titles are added to the active model
                ' codes, so a title whose model is inactive or has no model row still appears in
                ' the dropdown.
                If criteria.IncludeRecordsInTitlesTable Then
                    Dim modelsInModelTable = (From model In _sqlDataProvider.TitleModelEntities
                                              Where model.Active.HasValue AndAlso model.Active.Value
                                              Select model.Code)
                    Dim modelsInTitlesTable = (From te In _sqlDataProvider.TitleEntities
                                               Where te.Model IsNot Nothing And te.Model <> String.Empty
                                               Select te.Model)
                    ' Union drops duplicates, so a code that is both an active model and used on
                    ' titles yields one entry.
                    Dim modelListCodes = modelsInModelTable.Union(modelsInTitlesTable).ToList()

                    ' A left join against every model row, active or not: a code with no model row
                    ' shows as the code twice, e.g. "X9 - X9".
                    Dim comboBoxItems = (From modelCode In modelListCodes
                                         Group Join model In _sqlDataProvider.TitleModelEntities On modelCode Equals model.Code Into foundModels = Group
                                         From model In foundModels.DefaultIfEmpty()
                                         Select New StringValueComboBoxItem() With {.DisplayText = If(model IsNot Nothing, model.Name + " - " + model.Code, modelCode + " - " + modelCode), .Value = modelCode}).OrderBy(Function(item) item.DisplayText).ToList()

                    Return comboBoxItems
                End If

                ' Rows whose Active value is null are treated as inactive and left out.
                Dim titleModels = (From model In _sqlDataProvider.TitleModelEntities
                                   Where model.Active.HasValue AndAlso model.Active.Value
                                   Select New StringValueComboBoxItem() With {.Value = model.Code, .DisplayText = model.Name + " - " + model.Code}).OrderBy(Function(item) item.DisplayText).ToList()

                Return titleModels
            End Using
        End Function

        Public Function GetModelByCode(modelCode As String) As TitleModelEntity
            Using sqlDataProvider = New BrateNoDataContext(_connectionString)
                ' Both sides are trimmed and lowercased, so " ab " matches "AB"; the first match
                ' is returned, or Nothing.
                Dim title = (From tle In sqlDataProvider.TitleModelEntities
                             Where tle.Code.Trim().ToLower() = modelCode.Trim().ToLower()
                             Select tle).FirstOrDefault()
                Return title
            End Using
        End Function

        Public Function GetModelByName(modelName As String) As TitleModelEntity
            Using sqlDataProvider = New BrateNoDataContext(_connectionString)
                Dim title = (From tle In sqlDataProvider.TitleModelEntities
                             Where tle.Name.Trim().ToLower() = modelName.Trim().ToLower()
                             Select tle).FirstOrDefault()
                Return title
            End Using
        End Function

        Public Function GetMostRecentVINValidationLogEntry(titleID As Integer) As TitleEventLogEntity
            Using sqlDataProvider = New BrateNoDataContext(_connectionString)
                ' The highest EntryId counts as the most recent validation entry for the title.
                Dim titleEventLogEntity = (From tle In sqlDataProvider.TitlesEventLogEntities
                                           Where (tle.TitleId = titleID) And (tle.ActionType = VALIDATED_LOG_TITLE)
                                           Order By tle.EntryId Descending
                                           Select tle).FirstOrDefault()
                Return titleEventLogEntity
            End Using
        End Function

    End Class

End Namespace
