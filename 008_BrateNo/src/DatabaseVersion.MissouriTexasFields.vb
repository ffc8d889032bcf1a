' Builds SQL INSERT text into a caller-supplied StringBuilder that sets which marriage application
' fields each of two states uses, with each row's field type, label and SortOrder. Each state
' method calls shared _GetStandard... helpers with its numeric state id cast to MarriageStates,
' then appends its own MarriageStateFields rows in a fixed order. The builder is shared state:
' every helper and Append call adds to the same text, in call order. No separator or newline is
' added between statements, and nothing here executes the script.
Imports System.Data.SqlClient
Imports BrateNo.Common.Enums
Imports System.Text
Imports BrateNo.Common
Imports BrateNo.ERecording.Common


Namespace BrateNo
Partial Public Class DatabaseVersion

#Region "Database/Schema Script Execution Methods"

#Region "Shared Methods"


#Region "Create MarriageLicenseApplication Tables/Insert Data"

#Region "Create MarriageLicenseApplication Tables"


#End Region '#Region "Create MarriageLicenseApplication Tables"

#End Region '#Region "Create MarriageLicenseApplication Tables/Insert Data"

#End Region '#Region "Shared Methods"


#Region "State Specific Methods"

#Region "Missouri Methods"

    ''' <summary>
    ''' Missouri rows are built in this order: standard application information, standard ceremony
    ''' fields, name/birth rows (type 2, SortOrder 10-17), standard party address, type 5 rows
    ''' (SortOrder 60-65), type 8 rows (SortOrder 70-74), then the standard witness fields.
    ''' </summary>
    Private Sub _GetMissouriMarriageStateFieldsInsertStatements(stringBuilderInserts As StringBuilder)
        ' The same value is used two ways. It is cast to MarriageStates for the helper calls and
        ' written as a raw integer into MarriageStateID. Changing it changes both.
        Const stateId = 2

        ' The named locals label two of the positional Boolean arguments of the next call. The
        ' third argument, True, is passed as a literal.
        Dim isMissouri As Boolean = True
        Dim hasDivorceDeclaration As Boolean = False
        ' Missouri passes True, True, False. Texas passes False, True, False, so only the first
        ' Boolean differs between the two states.
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, CType(stateId, MarriageStates), True, isMissouri, hasDivorceDeclaration)
        _GetStandardCeremonyOtherFieldsInsertStatements(stringBuilderInserts, CType(stateId, MarriageStates))

        ' String.Format fills {0}-{4}. Here it gives "Values (2, 41, 2, 'First', 10)". The label
        ' sits inside single quotes in the template and is not escaped, so any apostrophe in a
        ' label must already be doubled.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 41, 2, "First", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 42, 2, "Middle", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 43, 2, "Last", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 44, 2, "Birth Surname", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 45, 2, "SSN", 14))
        ' Field ids are not in sort order. DOB (51) gets SortOrder 15 and POB (50) gets 17. The
        ' SortOrder column, not MarriageFieldID, fixes the sequence among these rows.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 51, 2, "DOB", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 97, 2, "Age", 16))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 50, 2, "POB", 17))
        ' The address helper's rows are appended between the SortOrder 17 row and the type 5
        ' block. Their position in the script follows this call order.
        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, CType(stateId, MarriageStates))


        ' These type 5 rows use ids 52-57 out of numeric order, for example Marriage Count (52)
        ' after Race (57). SortOrder 60-65 gives their relative sequence.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 54, 5, "Education", 60))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 55, 5, "College", 61))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 57, 5, "Race", 62))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 52, 5, "Marriage Count", 63))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 56, 5, "End Reason", 64))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 53, 5, "End Date", 65))


        ' These type 8 rows use ids 100, 104, 109, 106 and 110 with consecutive SortOrder 70-74.
        ' State (106) comes after Address (109) by SortOrder.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 100, 8, "Type", 70))
        ' The doubled apostrophe is pre-escaped for SQL. The quoted literal '...' then stores a
        ' single apostrophe in FieldLabel.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 104, 8, "Guardian''s Name", 71))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 109, 8, "Address", 72))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 106, 8, "State", 73))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 110, 8, "Zip", 74))


        ' The witness helper runs last, so its statements end the Missouri script text.
        _GetStandardMarriageWitnessFieldsInsertStatements(stringBuilderInserts, CType(stateId, MarriageStates))
    End Sub

#End Region '#Region "Missouri Methods"


#Region "Texas Methods"

    ''' <summary>
    ''' Texas uses state id 7. Unlike Missouri, it calls only the application information helper. It
    ''' writes its own address (type 9), marriage/ceremony (type 10), name (type 2), residence (type
    ''' 3) and identity/contact (type 6) rows in place of the ceremony, party address and witness
    ''' helpers.
    ''' </summary>
    Private Sub _GetTexasMarriageStateFieldsInsertStatements(stringBuilderInserts As StringBuilder)
        Const stateId = 7
        ' The Booleans are passed as literals, in the same positions Missouri names isMissouri and
        ' hasDivorceDeclaration. The second argument is True here as well.
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, CType(stateId, MarriageStates), False, True, False)


        ' The type 9 rows use ids 31-34 with SortOrder 50-53. They are appended before the lower
        ' SortOrder blocks, so script order differs from SortOrder order.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 31, 9, "Street", 50))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 32, 9, "City", 51))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 33, 9, "State", 52))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 34, 9, "Zip", 53))

        ' The type 10 rows use ids 3, 27 and 35 with SortOrder 60-62.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 3, 10, "Date of Marriage", 60))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 27, 10, "County/Place of Marriage", 61))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 35, 10, "Ceremony Performed By", 62))

        ' This name block reuses Missouri's ids 41-44, 51 and 97 with the same SortOrder 10-12 and
        ' 15-16. It adds Suffix (92) at 13. Id 44 is labelled "Maiden Name" here but "Birth
        ' Surname" for Missouri, so labels are stored per state row.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 41, 2, "First", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 42, 2, "Middle", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 43, 2, "Last", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 92, 2, "Suffix", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 44, 2, "Maiden Name", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 51, 2, "DOB", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 97, 2, "Age", 16))

        ' The type 3 rows use ids 46-49 with SortOrder 20-23, which places them after the 10-16
        ' name rows and before the 30s.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 46, 3, "Street", 20))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 47, 3, "City", 21))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 48, 3, "State/Foreign Country", 22))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 49, 3, "Zip Code", 23))

        ' SSN (id 45) is written with type 6 here, but with type 2 in Missouri.
        ' MarriageFieldTypeID is chosen per state row, not fixed per field id.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 45, 6, "SSN", 30))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 83, 6, "Telephone #", 31))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 84, 6, "Email Address", 32))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 58, 6, "Identification Type", 33))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 89, 6, "ID Age", 34))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 81, 6, "POB - City", 35))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 82, 6, "POB - County", 36))
        ' This is the final Texas statement. Like the rest, it is appended with no trailing
        ' separator, so whatever the caller appends next follows it directly.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", stateId, 59, 6, "POB - State/Foreign Country", 37))
    End Sub

#End Region '#Region "Texas Methods"

#End Region '#Region "State Specific Methods"

#End Region '#Region "Database/Schema Script Execution Methods"

End Class
End Namespace
