' Wraps department data access with validation and rule checks: saving a department, deleting it
' when nothing still references it, reconciling its instrument links, and issuing document
' numbers. The two data-access objects are created lazily on first use, either from the stored
' connection string or from their default constructors when it is blank. Saves run validation
' first unless the caller opts out. Deletes run only after all three association checks fail.
' IsNextAvailableDocNumberUsed requests numbers for each document charge inside one shared data
' context and transaction.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Data

Public Class DepartmentProcessor

#Region " Private Properties "

  ''' <summary>
  ''' Set only by the string constructor. With the parameterless constructor it stays Nothing, so
  ''' both loaders fall back to the default DAL constructors.
  ''' </summary>
  Private ReadOnly _connectionString As String
  ''' <summary>
  ''' Wrapping the DALs in Lazy means no DAL is built until the first .Value access. The loader
  ''' lambdas read _connectionString at that point, not when the Lazy is created.
  ''' </summary>
  Private _departmentDal As Lazy(Of DepartmentDal)
  Private _optionsDal As Lazy(Of OptionsDal)

#End Region

#Region " Constructors "

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Public Sub New()
    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Public Sub New(ByVal connectionString As String)
    _connectionString = connectionString

    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Private Sub _InitializeDals()
    ' VB identifiers are case-insensitive, so _DepartmentDal and _OptionsDal here are the fields
    ' declared above.
    _DepartmentDal = New Lazy(Of DepartmentDal)(Function() _LoadDepartmentDal())
    _OptionsDal = New Lazy(Of OptionsDal)(Function() _LoadOptionsDal())
  End Sub

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Private Function _LoadDepartmentDal() As DepartmentDal

    ' A whitespace-only string is treated the same as Nothing and selects the parameterless
    ' constructor.
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New DepartmentDal
    Else
      Return New DepartmentDal(_connectionString)
    End If

  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Private Function _LoadOptionsDal() As OptionsDal

    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New OptionsDal
    Else
      Return New OptionsDal(_connectionString)
    End If

  End Function

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Collects every failed rule instead of stopping at the first one. An empty list means the
  ''' department passed. The name check sends the department's own id along with the name.
  ''' </summary>
  Private Function _ValidateDepartment(department As Department) As List(Of ValidationItem)
    Dim results As New List(Of ValidationItem)

    Dim deptNameUsed = _DepartmentDal.Value.IsDepartmentNameUsed(department.Name, department.DepartmentId)
    If deptNameUsed Then results.Add(New ValidationItem("Department name already exists. Please enter another name.", ErrorSeverity.Error))

    ' The numbering rules apply only when at least one of the three numbering flags is set.
    ' Otherwise the format and incremental fields are not checked at all.
    If department.UseAutoNumbering = True Or department.UseAutoNumberingForDirectIndexing = True Or department.ResetIncrementalAtStartOfYear = True Then
      ' Reset alone is rejected, and in that case the format is not checked. Example: Reset=True
      ' with both auto flags False yields only this message, because the check further down also
      ' requires an auto flag.
      If department.ResetIncrementalAtStartOfYear = True AndAlso department.UseAutoNumbering = False AndAlso department.UseAutoNumberingForDirectIndexing = False Then
        results.Add(New ValidationItem("You must select one of the Auto Number options in order to use the Reset Incremental option.", ErrorSeverity.Error))
      Else
        If String.IsNullOrWhiteSpace(department.AutoDocumentNumberingFormat) Then
          results.Add(New ValidationItem("You must enter a format for the Document Number.", ErrorSeverity.Error))
        Else
          ' The format must contain both brackets, with the first "[" before the first "]".
          ' "[0000]" passes. "0000" fails because it has no brackets. "]0000[" fails because
          ' IndexOf("[")=4 >= IndexOf("]")=0.
          If Not department.AutoDocumentNumberingFormat.Contains("[") OrElse Not department.AutoDocumentNumberingFormat.Contains("]") OrElse department.AutoDocumentNumberingFormat.IndexOf("[", StringComparison.OrdinalIgnoreCase) >= department.AutoDocumentNumberingFormat.IndexOf("]", StringComparison.OrdinalIgnoreCase) Then
            results.Add(New ValidationItem("Format must be enclosed in square brackets.", ErrorSeverity.Error))
          End If
        End If
      End If

      ' This check runs even when a format error was already added, so both messages can be
      ' returned together.
      If department.NextIncremental.HasValue = False Then
        If department.UseAutoNumbering = True OrElse department.UseAutoNumberingForDirectIndexing = True Then results.Add(New ValidationItem("You must enter the next available incremental.", ErrorSeverity.Error))
      End If
    End If

    ' This check is independent of the numbering options and applies whenever the
    ' other-validated-date flag is on.
    If department.ShowOtherValidatedDateOnSearch = True Then
      If department.DateValidatedOnSearch.HasValue = False Then results.Add(New ValidationItem("You must enter a validation date for the search screen.", ErrorSeverity.Error))
    End If

    Return results
  End Function

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' All three association queries run before any decision, so the caller gets every blocking
  ''' reason at once. The department row is deleted first, then its options.
  ''' </summary>
  Public Function DeleteDepartmentAlongWithOptions(departmentId As Integer) As List(Of ValidationItem)
    Dim associatedWithDocuments = _DepartmentDal.Value.IsDepartmentAssociatedWithDocuments(departmentId)
    Dim associatedWithUsers = _DepartmentDal.Value.IsDepartmentAssociatedWithUsers(departmentId)
    Dim associatedWithInstruments = _DepartmentDal.Value.IsDepartmentAssociatedWithInstruments(departmentId)
    Dim results As New List(Of ValidationItem)

    If associatedWithDocuments Then results.Add(New ValidationItem("This department is associated with one or more documents and cannot be deleted.", ErrorSeverity.Error))
    If associatedWithUsers Then results.Add(New ValidationItem("This department is associated with one or more users and cannot be deleted.", ErrorSeverity.Error))
    If associatedWithInstruments Then results.Add(New ValidationItem("This department is associated with one or more instruments and cannot be deleted.", ErrorSeverity.Error))

    If Not results.Any() Then
      _DepartmentDal.Value.DeleteDepartment(departmentId)
      _OptionsDal.Value.DeleteOptionsForDepartment(departmentId)
    End If

    Return results
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function DoesDepartmentUseAutoNumberForDirectIndexing(targetDepartmentID As Integer) As Boolean

    Return _DepartmentDal.Value.DoesDepartmentUseAutoNumberForDirectIndexing(targetDepartmentID)

  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetDepartment(departmentId As Integer) As Department
    Return _DepartmentDal.Value.GetDepartment(departmentId)
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetDepartmentsList() As List(Of DepartmentListItem)
    Return _DepartmentDal.Value.GetDepartmentsList()
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetDepartmentName(departmentId As Integer) As String
    Return _DepartmentDal.Value.GetDepartmentName(departmentId)
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetDepartmentsForEditInstrumentFormGrid(instrumentID As Integer) As List(Of EditInstrumentDepartmentGridItem)
    Return _DepartmentDal.Value.GetDepartmentsForEditInstrumentFormGrid(instrumentID)
  End Function

  ''' <summary>
  ''' criteria is dereferenced, so it must not be Nothing. The list returned by the DAL is changed
  ''' in place.
  ''' </summary>
  Public Function GetDepartmentsForSelection(criteria As DepartmentCriteria) As List(Of StandardComboBoxItem)
    Dim result = _DepartmentDal.Value.GetDepartmentsForSelection(criteria)

    If criteria.IncludeAdditionalItemFirst Then
      Dim additionalItem As New StandardComboBoxItem
      ' Value 0 marks the extra leading entry, such as a placeholder row. Inserting it at index 0
      ' keeps it above the real departments. Nothing text becomes an empty string.
      additionalItem.Value = 0
      additionalItem.DisplayText = If(criteria.AdditionalFirstItemText Is Nothing, String.Empty, criteria.AdditionalFirstItemText)

      result.Insert(0, additionalItem)
    End If

    Return result
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetDepartmentsThatResetIncrementalAnnually() As List(Of String)
    Return _DepartmentDal.Value.GetDepartmentsThatResetIncrementalAnnually()
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Function GetFeeStructureForDepartmentAndInstrument(departmentId As Integer, instrumentId As Integer) As FeeStructure
    Return _DepartmentDal.Value.GetFeeStructureForDepartmentAndInstrument(departmentId, instrumentId)
  End Function

  ''' <summary>
  ''' outsideContext lets a caller run number generation inside its own data context, as
  ''' IsNextAvailableDocNumberUsed does. autoBook is passed ByRef straight through to the DAL.
  ''' </summary>
  Public Function GetNextDocumentNumber(args As GetNextDocNumberArgs, ByRef autoBook As AutoBookInfo, Optional outsideContext As BrateNoDataContext = Nothing) As String
    Return _DepartmentDal.Value.GetNextDocumentNumber(args, autoBook, outsideContext)
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Sub ResetNextAvailableDocumentNumberForApplicableDepartments()
    _DepartmentDal.Value.ResetNextAvailableDocumentNumberForApplicableDepartments()
  End Sub

  ''' <summary>
  ''' Passing doValidation False skips every rule in _ValidateDepartment and writes unconditionally.
  ''' A DepartmentId of 0 selects an insert, and any other value selects an update.
  ''' </summary>
  Public Function SaveDepartment(department As Department, doValidation As Boolean) As List(Of ValidationItem)
    Dim results As New List(Of ValidationItem)

    If doValidation Then results = _ValidateDepartment(department)
    If Not results.Any() Then
      'Either save a new department or update department info.
      If department.DepartmentId = 0 Then
        _DepartmentDal.Value.AddDepartment(department)
        ' Uses department.DepartmentId as it stands after AddDepartment, so the instrument rows
        ' get whatever id the object holds at that point.
        _DepartmentDal.Value.AddDepartmentInstruments(department.DepartmentId, department.Instruments)
      Else
        _DepartmentDal.Value.UpdateDepartment(department)

        'Figure out whether to add new DepartmentInstrument records or remove existing ones,
        'and then add/remove.
        Dim allDepartmentInstruments = _DepartmentDal.Value.GetDepartmentInstruments(department.DepartmentId)
        ' Two set differences are taken by InstrumentId. Example: stored {1,2} and incoming {2,3}
        ' add 3, remove 1, and leave 2 untouched.
        Dim instrumentsToAdd = department.Instruments.Where(Function(instrument) allDepartmentInstruments.Any(Function(item) item.InstrumentId = instrument.InstrumentId) = False).ToList
        Dim instrumentsToRemove = allDepartmentInstruments.Where(Function(instrument) department.Instruments.Any(Function(item) item.InstrumentId = instrument.InstrumentId) = False).ToList

        For Each instrument In instrumentsToAdd
          _DepartmentDal.Value.AddDepartmentInstrument(department.DepartmentId, instrument.InstrumentId)
        Next

        For Each instrument In instrumentsToRemove
          _DepartmentDal.Value.RemoveDepartmentInstrument(instrument)
        Next
      End If
    End If

    Return results
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Simple)>
  Public Sub IncrementDepartmentNextAvailableDocumentNumber(departmentId As Integer)
    ' Passes Nothing as the second argument, so no outside context is supplied.
    _DepartmentDal.Value.IncrementDepartmentNextAvailableDocumentNumber(departmentId, Nothing)
  End Sub


  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Trivial)>
  Public Function IsNextAvailableDocNumberUsed(departmentId As Integer, charges As DataTable, inputs As List(Of ReceiptFeeInput), updateNextAvailable As Boolean) As Boolean
    ' Seeds the number from the simple lookup. If that is blank, no full number request is made
    ' for any row, and the in-use check runs with the blank value.
    Dim nextAvailable = _DepartmentDal.Value.GetNextDocumentNumberSimple(departmentId)
    Dim receiptProcessor As New ReceiptProcessor(_connectionString)
    Dim docDal As New DocumentDal(_connectionString)
    Dim numberInUse As Boolean

    Dim docArgs As GetNextDocNumberArgs
    Dim autoBook As New AutoBookInfo

    ' One context and transaction cover every GetNextDocumentNumber call in the loop. Using
    ' disposes both when the block exits.
    Using context As New BrateNoDataContext(_connectionString), transaction = context.Database.BeginTransaction

      Try
        For Each charge As DataRow In charges.Rows
          If charge("EntryType").ToString.Equals("Document", StringComparison.OrdinalIgnoreCase) = True Then
            ' Appending "" turns a DBNull cell into an empty string, so Val yields 0 instead of
            ' throwing. The Double result is narrowed to Integer.
            Dim chargeDocID As Integer = Val(charge("EntryID") & "")
            Dim pages As Integer = Val(receiptProcessor.GetInternalInputValue("pages", chargeDocID, inputs))
            Dim instID As Integer = Val(charge("InstrumentID") & "")

            If String.IsNullOrWhiteSpace(nextAvailable) = False Then
              docArgs = New GetNextDocNumberArgs
              docArgs.DepartmentId = departmentId
              docArgs.UpdateNextAvailable = updateNextAvailable
              ' Count is set to 0 and auto-book is forced on. updateNextAvailable decides whether
              ' the DAL advances the stored counter.
              docArgs.Count = 0
              docArgs.AutoBookArgs = New AutoBookArgs
              docArgs.AutoBookArgs.InstrumentId = instID
              docArgs.AutoBookArgs.PageCount = pages
              docArgs.AutoBookArgs.AutoBookEnabled = True

              nextAvailable = _DepartmentDal.Value.GetNextDocumentNumber(docArgs, autoBook, context)
            End If
          End If

          ' Runs for every row, including non-document rows, and overwrites the previous result.
          ' Only the last row decides the return value, and an empty charges table returns False.
          numberInUse = docDal.IsDocumentNumberInUseForDepartment(nextAvailable, departmentId)
        Next
        ' Commits only after all rows succeed. Any exception rolls back every number request made
        ' in the loop and is rethrown unchanged.
        transaction.Commit()
      Catch ex As Exception
        transaction.Rollback()
        Throw
      End Try
    End Using

    Return numberInUse
  End Function

#End Region

End Class
