' Manages custom field groups and their fields through two lazily created data access objects,
' which use the connection string given to the constructor or their own defaults when it is blank.
' Callers validate one field at a time with ValidateCustomField and then call
' SaveCustomFieldGroup, which can validate the group, write it, and bring stored instrument links
' and fields in line with the group object. That sync works by comparing the IDs on the object
' with the IDs currently stored, and it removes before it adds. Validation methods return lists of
' ValidationItem, and an empty list means no problem was found.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL

Public Class CustomFieldsProcessor

    ''' <summary>
    ''' Neither DAL is built until the first .Value call, so a processor that only calls
    ''' GetFieldDataTypes opens no data access object at all.
    ''' </summary>
    Private _customFieldsDal As Lazy(Of CustomFieldsDal)
    Private _instrumentDal As Lazy(Of InstrumentDal)

    ''' <summary>
    ''' Nothing, empty or whitespace means the DALs are created with their parameterless
    ''' constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeDals()
        _customFieldsDal = New Lazy(Of CustomFieldsDal)(Function() _
                                                _LoadCustomFieldsDal())

        _instrumentDal = New Lazy(Of InstrumentDal)(Function() _
                            _LoadInstrumentDal())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadCustomFieldsDal() As CustomFieldsDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New CustomFieldsDal
        Else
            Return New CustomFieldsDal(_connectionString)
        End If
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadInstrumentDal() As InstrumentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New InstrumentDal
        Else
            Return New InstrumentDal(_connectionString)
        End If
    End Function
    ''' <summary>
    ''' Returns an empty list when the field may be deleted, or a single error when the DAL reports
    ''' the field in use on a document.
    ''' </summary>
    Public Function CanDeleteCustomField(customFieldId As Integer) As List(Of ValidationItem)

        Dim validationList As New List(Of ValidationItem)
        Dim isAssociated As Boolean = _customFieldsDal.Value.IsFieldUsedOnDocument(customFieldId)
        If isAssociated Then
            validationList.Add(New ValidationItem("This field cannot be deleted because it is used on a document.", ErrorSeverity.Error))
        End If
        Return validationList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Passthrough)>
    Public Sub DeleteCustomFieldGroup(fieldGroup As CustomFieldGroup)
        _customFieldsDal.Value.DeleteCustomFieldGroup(fieldGroup.FieldGroupId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Passthrough)>
    Public Function GetCustomFieldsGroupList() As List(Of CustomFieldGroup)
        Return _customFieldsDal.Value.GetCustomFieldsGroupList()
    End Function
    <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Passthrough)>
    Public Function GetCustomFieldsGroupsByInstrument(instrumentID As Long) As List(Of CustomFieldGroupEntity)
        Return _customFieldsDal.Value.GetCustomFieldsGroupsByInstrument(instrumentID)
    End Function
    <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Passthrough)>
    Public Function GetCustomFieldsForGroup(fieldGroupId As Integer) As List(Of CustomFieldEntity)
        Return _customFieldsDal.Value.GetCustomFieldsForGroup(fieldGroupId)
    End Function
    ''' <summary>
    ''' Value holds the enum member name, which is the string ValidateCustomField compares FieldType
    ''' against, and DisplayText holds its description. The list has seven entries with the blank
    ''' item and six without it.
    ''' </summary>
    Public Function GetFieldDataTypes(includeBlankFirstItem As Boolean) As List(Of StringValueComboBoxItem)
        Dim fieldTypes As New List(Of StringValueComboBoxItem)
        If includeBlankFirstItem Then
            'Insert a blank first item for some lists.
            fieldTypes.Add(New StringValueComboBoxItem With {.Value = String.Empty, .DisplayText = String.Empty})
        End If
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.Currency.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.Currency)})
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.Date.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.Date)})
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.Decimal.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.Decimal)})
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.Integer.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.Integer)})
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.List.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.List)})
        fieldTypes.Add(New StringValueComboBoxItem With {.Value = DataTypes.Text.ToString, .DisplayText = EnumHelpers.GetEnumDescription(DataTypes.Text)})
        Return fieldTypes

    End Function

    ''' <summary>
    ''' With doValidation False the list stays empty, so the group is saved without any checks. A
    ''' non-empty result means nothing was written.
    ''' </summary>
    Public Function SaveCustomFieldGroup(fieldGroup As CustomFieldGroup, doValidation As Boolean) As List(Of ValidationItem)

        Dim validationList As New List(Of ValidationItem)
        If doValidation Then
            validationList = _ValidateCustomFieldGroup(fieldGroup)
        End If

        If Not validationList.Any Then

            ' A FieldGroupId of 0 marks a new group. Later steps read fieldGroup.FieldGroupId
            ' again after this write.
            If fieldGroup.FieldGroupId = 0 Then
                _customFieldsDal.Value.AddCustomFieldGroup(fieldGroup)
            Else
                _customFieldsDal.Value.UpdateCustomFieldGroup(fieldGroup)
            End If
            Dim selectedInstrumentIDList As List(Of Integer) = fieldGroup.AssociatedInstruments.Select(Function(item) item.InstrumentId).ToList()

            ' This tests FieldGroupId again after the add or update. While it is still 0 there are
            ' no stored links to compare, so the current list is empty.
            Dim currentInstrumentIDList As List(Of Integer) = If(fieldGroup.FieldGroupId = 0, New List(Of Integer), _
                                                        _instrumentDal.Value.GetInstrumentIDsAssciatedToCustomFieldGroup(fieldGroup.FieldGroupId))

            ' Example: stored {1,2,3} and selected {2,4} give removals {1,3} and additions {4}.
            ' Instrument 2 appears in both lists and is not touched.
            Dim removingInstrumentList As List(Of Integer) = currentInstrumentIDList.Where(Function(id) Not selectedInstrumentIDList.Contains(id)).ToList()
            Dim addingInstrumentList As List(Of Integer) = selectedInstrumentIDList.Where(Function(id) Not currentInstrumentIDList.Contains(id)).ToList()

            ' Update the instruments that are removed from the group
            For Each instrumentId As Integer In removingInstrumentList
                ' Clearing runs before any assignment, so an instrument's link is cleared before a
                ' new group is written to other instruments.
                _instrumentDal.Value.ClearFieldGroupId(instrumentId)
            Next

            ' Updating the instruments that are added to the group
            For Each instrumentId As Integer In addingInstrumentList
                _instrumentDal.Value.UpdateFieldGroupId(instrumentId, fieldGroup.FieldGroupId)
            Next

            ' New fields still have CustomFieldId 0, so they are part of selectedFieldsID.
            Dim selectedFieldsID As List(Of Integer) = fieldGroup.Fields.Select(Function(item) item.CustomFieldId).ToList()
            Dim currentFieldsID As List(Of Integer) = _customFieldsDal.Value.GetCustomFieldIDsAssciatedToCustomFieldGroup(fieldGroup.FieldGroupId)

            ' Fields to be deleted from the database 
            ' Do this before adds for ease in handling sort order in UI.
            Dim removeFieldsIDList As List(Of Integer) = currentFieldsID.Where(Function(id) Not selectedFieldsID.Contains(id)).ToList()
            ' Example: stored {5,6} and fields with ids {6,0} give removal {5}, update {6}, and
            ' the id-0 field is added in the loop below.
            Dim updateExistingFieldsList As List(Of CustomField) = fieldGroup.Fields.Where(Function(item) currentFieldsID.Contains(item.CustomFieldId)).ToList()

            For Each id As Integer In removeFieldsIDList
                _customFieldsDal.Value.DeleteCustomField(id)
            Next

            ' Add New Fields 
            For Each addField As CustomField In fieldGroup.Fields.Where(Function(item) item.CustomFieldId = 0).ToList()
                ' The group's id has to be written onto the child here, because a new field does
                ' not carry it before the insert.
                addField.FieldGroupId = fieldGroup.FieldGroupId 'Set the identity value on the child object to be added.
                _customFieldsDal.Value.AddCustomField(addField)
            Next

            '--Update Existing Fields 
            For Each field As CustomField In updateExistingFieldsList
                _customFieldsDal.Value.UpdateCustomField(field)
            Next

        End If

        Return validationList
    End Function
    ''' <summary>
    ''' All problems are collected and not just the first one. otherFieldsList and otherSortList
    ''' should hold only the other fields' values, because any entry equal to this field's own name
    ''' or sort order is reported as a duplicate.
    ''' </summary>
    Public Function ValidateCustomField(customField As CustomField, otherFieldsList As List(Of String), otherSortList As List(Of Integer)) As List(Of ValidationItem)

        Dim validationList As New List(Of ValidationItem)

        If String.IsNullOrWhiteSpace(customField.FieldName) Then
            validationList.Add(New ValidationItem("Please enter a name for the field.", ErrorSeverity.Error))
        End If
        ' A missing sort order and a value of 0 or less give different messages, and only one of
        ' the two can apply.
        If Not customField.SortOrder.HasValue Then
            validationList.Add(New ValidationItem("Please enter an integer value for sort order.", ErrorSeverity.Error))
        ElseIf customField.SortOrder.Value <= 0 Then
            validationList.Add(New ValidationItem("Please enter a value for Sort Order greater than zero.", ErrorSeverity.Error))
        End If
        For Each itemName As String In otherFieldsList
            ' The name check ignores case, so "Amount" and "amount" clash. Each matching entry
            ' adds its own message, so two matches produce two messages.
            If itemName.Equals(customField.FieldName, StringComparison.OrdinalIgnoreCase) Then
                validationList.Add(New ValidationItem("Duplicate field name. Please rename this field.", ErrorSeverity.Error))
            End If
        Next
        For Each itemSort As Integer In otherSortList
            ' The HasValue guard stops a missing sort order from matching and adding a second
            ' error on top of the one above.
            If customField.SortOrder.HasValue AndAlso itemSort = customField.SortOrder.Value Then
                validationList.Add(New ValidationItem("Duplicate sort order value. Please enter a new value.", ErrorSeverity.Error))
            End If
        Next


        If String.IsNullOrWhiteSpace(customField.FieldType) Then
            validationList.Add(New ValidationItem("Please choose a field type from the list.", ErrorSeverity.Error))
        Else
            ' FieldType is matched case-insensitively against the enum member name. Currency,
            ' Date, Decimal and Integer need no further checks here.
            If customField.FieldType.Equals(DataTypes.Text.ToString, StringComparison.OrdinalIgnoreCase) Then
                ' Both limits are inclusive, so 1 and 255 pass while 0, 256 and a missing value
                ' fail.
                If Not customField.MaxLength.HasValue OrElse customField.MaxLength.Value < 1 OrElse customField.MaxLength.Value > 255 Then
                    validationList.Add(New ValidationItem("Please enter a value for MaxLength between 1 and 255.", ErrorSeverity.Error))
                End If
            ElseIf customField.FieldType.Equals(DataTypes.List.ToString, StringComparison.OrdinalIgnoreCase) Then
                ' Only a non-blank value is required; the semicolon-separated form named in the
                ' message is not checked.
                If String.IsNullOrWhiteSpace(customField.ListValues) Then
                    validationList.Add(New ValidationItem("Please enter your list values separated by semicolons.", ErrorSeverity.Error))
                End If
            End If

        End If


        Return validationList

    End Function

    ''' <summary>
    ''' Both DAL lookups receive FieldGroupId and run before the blank checks, so a blank name or
    ''' tab may be reported both as blank and as already used.
    ''' </summary>
    Private Function _ValidateCustomFieldGroup(fieldGroup As CustomFieldGroup) As List(Of ValidationItem)

        Dim validationList As New List(Of ValidationItem)

        Dim groupNameUsed As Boolean = _customFieldsDal.Value.IsGroupNameUsed(fieldGroup.GroupName, fieldGroup.FieldGroupId)
        Dim tabNameUsed As Boolean = _customFieldsDal.Value.IsTabNameUsed(fieldGroup.TabName, fieldGroup.FieldGroupId)

        If groupNameUsed Then
            validationList.Add(New ValidationItem("Field Group name already exists. Please enter another name.", ErrorSeverity.Error))
        End If
        If String.IsNullOrWhiteSpace(fieldGroup.GroupName) Then
            validationList.Add(New ValidationItem("Please enter a field group name.", ErrorSeverity.Error))
        End If
        If String.IsNullOrWhiteSpace(fieldGroup.TabName) Then
            validationList.Add(New ValidationItem("Please enter a tab label caption.", ErrorSeverity.Error))
        End If
        If tabNameUsed Then
            validationList.Add(New ValidationItem("Tab name already exists. Please enter a different label caption.", ErrorSeverity.Error))
        End If

        ' This uses FieldCount and not Fields, so the rule depends on how the group object
        ' computes that count.
        If fieldGroup.FieldCount = 0 Then
            validationList.Add(New ValidationItem("Field groups must contain at least one custom field.", ErrorSeverity.Error))
        End If
        Return validationList

    End Function

End Class
