' Builds the SQL text that seeds the marriage-license lookup tables and each state's field layout.
' Three functions return fixed batches for MarriageStates, MarriageFields and MarriageFieldTypes,
' and each wraps its explicit-ID inserts in SET IDENTITY_INSERT ON and OFF so the hard-coded IDs
' are stored as written. The state-field builder creates one StringBuilder and passes it through
' the per-state subs in turn. Each sub appends MarriageStateFields rows that pair a state ID, a
' field ID and a field-type ID with a label and a sort order, so those rows only make sense once
' the three lookup batches exist. A separate function returns FieldOptions rows for form 1.
' Nothing here runs SQL; callers receive strings.
Imports System.Text
Imports BrateNo.Common.Enums

Namespace BrateNo
Partial Public Class DatabaseVersion

#Region " Insert Statement Methods "
    ''' <summary>
    ''' Returns one batch that inserts the seven state rows with fixed IDs: 1, 2, then 4 through 8.
    ''' Because the IDs are given explicitly, the table's identity counter plays no part.
    ''' MarriageStateFields rows must use exactly these numbers; for example, Colorado's rows below
    ''' hard-code 1, the ID of 'CO'.
    ''' </summary>
    Private Function GetMarriageStatesInsertStatements() As String
        ' IDENTITY_INSERT must be ON for explicit MarriageStateID values to be accepted. SQL
        ' Server allows only one table per session to have it ON at a time, so the batch switches
        ' it OFF at the end, before another lookup batch turns on its own.
        Return _
        "SET IDENTITY_INSERT MarriageStates ON; " &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (1, 'CO');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (2, 'MO');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (4, 'WA');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (5, 'WY');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (6, 'MN');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (7, 'TX');" &
        "INSERT INTO MarriageStates (MarriageStateID, StateAbbreviation) Values (8, 'MI');" &
        "SET IDENTITY_INSERT MarriageStates OFF;"
    End Function

    ''' <summary>
    ''' Returns the master list of marriage fields, with IDs running 1 through 126 and no gaps.
    ''' State rows refer to a field only by this ID; for example, 13 is 'How Related', which
    ''' Colorado shows under the label 'How Applicants Related'.
    ''' </summary>
    Private Function GetMarriageFieldsInsertStatements() As String
        ' Uses the same ON/OFF wrapping as the states batch. Descriptions here are generic names,
        ' and each state row supplies its own FieldLabel, so editing a description does not change
        ' any state's label.
        Return _
        "SET IDENTITY_INSERT MarriageFields ON; " &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (1, 'License Number');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (2, 'Application Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (3, 'Marriage Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (4, 'Issued By');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (5, 'Issued By Title');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (6, 'Issued By County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (7, 'Print Stats');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (8, 'DocumentID');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (9, 'ReceiptID');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (10, 'Ceremony Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (11, 'Are Applicants Related');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (12, 'Marital Status');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (13, 'How Related');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (14, 'Ceremony City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (15, 'Ceremony County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (16, 'Recorded DocumentID');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (17, 'Ceremony State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (18, 'Returned Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (19, 'Returned By');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (20, 'Returned By Title');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (21, 'Residence Street');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (22, 'Residence City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (23, 'Residence State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (24, 'Residence Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (25, 'Had Counseling');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (26, 'Issue Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (27, 'Marriage Location');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (28, 'Recorded Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (29, 'Recorded By');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (30, 'Recorded By Title');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (31, 'Mail To Street');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (32, 'Mail To City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (33, 'Mail To State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (34, 'Mail To Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (35, 'Ceremony Performed By');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (36, 'Marriage Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (37, 'Five Day Waiver');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (38, 'Three Day Waiver');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (39, 'Is Resident');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (40, 'Party Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (41, 'Party First Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (42, 'Party Middle Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (43, 'Party Last Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (44, 'Party Maiden Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (45, 'Party SSN');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (46, 'Party Street');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (47, 'Party City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (48, 'Party State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (49, 'Party Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (50, 'Party POB');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (51, 'Party DOB');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (52, 'Party Marriage Count');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (53, 'Party Date Ended');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (54, 'Party Education');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (55, 'Party College');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (56, 'Party Previous Marriage End Reason');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (57, 'Party Race');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (58, 'Party Proof Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (59, 'Party Birthplace');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (60, 'Party Court Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (61, 'Party Previous Marriage Location');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (62, 'Party County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (63, 'Party Proof Description');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (64, 'Party Birth Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (65, 'Party In City Limits');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (66, 'Party Alternate Street');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (67, 'Party Alternate City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (68, 'Party Alternate State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (69, 'Party Alternate Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (70, 'Party Alternate In City Limits');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (71, 'Party Alternate County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (72, 'Party Alternate First Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (73, 'Party Alternate Middle Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (74, 'Party Alternate Last Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (75, 'Party Previous First Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (76, 'Party Previous Middle Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (77, 'Party Previous Last Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (78, 'Party Has Felony Conviction');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (79, 'Party Felony Location');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (80, 'Party Approximate End Date');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (81, 'Party Birth City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (82, 'Party Birth County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (83, 'Party Telephone Number');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (84, 'Party Email Address');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (85, 'Party Divorced Last 30');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (86, 'Party Either Married');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (87, 'Party Delinquent Support');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (88, 'Party Related To Applicant');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (89, 'Party Proof Age');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (90, 'Party Gender');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (91, 'Party Classification');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (92, 'Party Suffix');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (93, 'Party Previous Partner');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (94, 'Party Is First Marriage');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (95, 'Party Other Not Married');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (96, 'Party Voluntary Contribution');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (97, 'Party Age');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (98, 'Party Marital Status');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (99, 'Party Not Presently Married');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (100, 'Party Parent Type');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (101, 'Party Parent First Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (102, 'Party Parent Middle Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (103, 'Party Parent Last Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (104, 'Party Parent Full Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (105, 'Party Parent City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (106, 'Party Parent State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (107, 'Party Parent POB');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (108, 'Party Parent Location');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (109, 'Party Parent Address');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (110, 'Party Parent Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (111, 'Party Parent Maiden Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (112, 'Issue Time');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (113, 'Witness Full Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (114, 'Witness City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (115, 'Witness County');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (116, 'Witness State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (117, 'Officiant First Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (118, 'Officiant Last Name');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (119, 'Officiant Title');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (120, 'Officiant Street');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (121, 'Officiant City');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (122, 'Officiant State');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (123, 'Officiant Zip');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (124, 'Officiant Phone');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (125, 'Officiant Credentials Recorded');" &
        "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (126, 'Application Time');" &
        "SET IDENTITY_INSERT MarriageFields OFF;"
    End Function

    ''' <summary>
    ''' Returns the fourteen groupings, IDs 1 through 14. A group is chosen per MarriageStateFields
    ''' row through MarriageFieldTypeID, not stored on the field itself, so the same field can sit
    ''' in different groups for different states.
    ''' </summary>
    Private Function GetMarriageFieldTypesInsertStatements() As String
        ' The group IDs used by the Colorado sub below match rows in this batch: 2 is 'Party
        ' Information - Individual', 5 is 'Party Information - Statistical', 8 is 'Party
        ' Information - Parent Information' and 10 is 'Ceremony/Other Information'.
        Return _
        "SET IDENTITY_INSERT MarriageFieldTypes ON; " &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (1, 'Application Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (2, 'Party Information - Individual');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (3, 'Party Information - Address');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (4, 'Party Information - Previous Address');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (5, 'Party Information - Statistical');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (6, 'Party Information - Additional');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (7, 'Party Information - Previous Marriage');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (8, 'Party Information - Parent Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (9, 'Mail Executed License To');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (10, 'Ceremony/Other Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (11, 'Address After Marriage Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (12, 'Officiant Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (13, 'Recording/Filing Information');" &
        "INSERT INTO MarriageFieldTypes (MarriageFieldTypeID, Description) Values (14, 'Witness Information');" &
        "SET IDENTITY_INSERT MarriageFieldTypes OFF;"
    End Function

    ''' <summary>
    ''' Collects the MarriageStateFields rows from every state sub into one string. The builder is
    ''' created here and handed to each sub, which appends to it, so the result is the subs' text in
    ''' call order, starting with Colorado and ending with Wyoming.
    ''' </summary>
    Private Function _GetMarriageStateFieldsInsertStatements() As String
        Dim insertBuilder As New Text.StringBuilder
        _GetColoradoMarriageStateFieldsInsertStatements(insertBuilder)
        _GetMichiganMarriageStateFieldsInsertStatements(insertBuilder)
        _GetMinnesotaMarriageStateFieldsInsertStatements(insertBuilder)
        _GetMissouriMarriageStateFieldsInsertStatements(insertBuilder)
        _GetTexasMarriageStateFieldsInsertStatements(insertBuilder)
        _GetWashingtonMarriageStateFieldsInsertStatements(insertBuilder)
        _GetWyomingMarriageStateFieldsInsertStatements(insertBuilder)

        ' If no sub appended anything, ToString gives an empty string rather than Nothing, so
        ' callers always receive a string.
        Return insertBuilder.ToString
    End Function

    ''' <summary>
    ''' Returns twenty FieldOptions rows, FieldIDs 1 through 20, all with FormID 1 and TabStop 1.
    ''' Unlike the lookup batches, it writes no SET IDENTITY_INSERT lines around the inserts.
    ''' </summary>
    Private Function _GetFieldOptionsInsertStatements() As String
        ' The shared prefix stops at the opening parenthesis, so each line below adds only its
        ' values and the closing "); ". For example, row 6 becomes INSERT INTO FieldOptions
        ' (FieldID, FormID, FieldName, TabStop) VALUES (6, 1, 'Pages', 1);
        Dim commandText As String = "INSERT INTO FieldOptions (FieldID, FormID, FieldName, TabStop) VALUES ("
        ' Every row ends with a semicolon and a space, so the concatenated rows remain separate
        ' statements when the string is built up with &=.
        Dim returnValue = commandText & "1, 1, 'Document #', 1); "
        returnValue &= commandText & "2, 1, 'Instrument', 1); "
        returnValue &= commandText & "3, 1, 'Document Date', 1); "
        returnValue &= commandText & "4, 1, 'Record Date', 1); "
        returnValue &= commandText & "5, 1, 'Record Time', 1); "
        returnValue &= commandText & "6, 1, 'Pages', 1); "
        returnValue &= commandText & "7, 1, 'Grantor', 1); "
        returnValue &= commandText & "8, 1, 'Grantee', 1); "
        returnValue &= commandText & "9, 1, 'VolCert', 1); "
        returnValue &= commandText & "10, 1, 'Book', 1); "
        returnValue &= commandText & "11, 1, 'Page', 1); "
        returnValue &= commandText & "12, 1, 'File Number', 1); "
        returnValue &= commandText & "13, 1, 'Consideration', 1); "
        returnValue &= commandText & "14, 1, 'Mortgage Amount', 1); "
        returnValue &= commandText & "15, 1, 'Expiration Date', 1); "
        returnValue &= commandText & "16, 1, 'Description', 1); "
        returnValue &= commandText & "17, 1, 'Notes', 1); "
        returnValue &= commandText & "18, 1, 'Classes', 1); "
        returnValue &= commandText & "19, 1, 'Returned', 1); "
        returnValue &= commandText & "20, 1, 'Validated', 1); "

        Return returnValue
    End Function

    ''' <summary>
    ''' Appends Colorado's rows to the caller's builder. The rows written directly here hard-code
    ''' MarriageStateID 1, the ID given to 'CO' in the states batch, while the shared helpers
    ''' receive MarriageStates.Colorado, so both must point to the same state row. The Boolean
    ''' arguments pass through unchanged, and the helper decides their effect. A label must not
    ''' contain a single quote, because String.Format places it inside quotes exactly as given.
    ''' </summary>
    Private Sub _GetColoradoMarriageStateFieldsInsertStatements(ByVal stringBuilderInserts As System.Text.StringBuilder)

        ' App Info & Remarks
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, MarriageStates.Colorado, False, True, False)

        ' These four rows all use field type 10 with sort orders 80 to 83. Field 13 is the master
        ' 'How Related' entry, shown here with a Colorado-specific label.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 13, 10, "How Applicants Related", 80))
        ' Field 12 is the master 'Marital Status' field, which Colorado labels 'Married Status'.
        ' This keeps it distinct from the applicant-level 'Marital Status' label given to field 91
        ' further down.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 12, 10, "Married Status", 81))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 10, 10, "Ceremony Type", 82))
        ' Field 3 is the master 'Marriage Date'; this row places it in the ceremony group and
        ' labels it 'Ceremony Date'. Both the group and the label come from this table, not from
        ' MarriageFields.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 3, 10, "Ceremony Date", 83))

        ' Applicant
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 41, 2, "First Name", 7))
        ' Applicant rows use type 2, and their sort orders run 7 to 19 in the same order as these
        ' lines. First name at 7 and middle name at 8 keep the name parts adjacent.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 42, 2, "Middle Name", 8))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 43, 2, "Last Name", 9))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 92, 2, "Suffix", 10))
        ' Field 44 is the master 'Party Maiden Name'; Colorado shows it as 'Previous Married
        ' Name'.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 44, 2, "Previous Married Name", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 45, 2, "SSN", 12))
        ' DOB (field 51) and Age (field 97) are separate fields with adjacent sort orders 13 and
        ' 14, and nothing here derives one from the other.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 51, 2, "DOB", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 97, 2, "Age", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 58, 2, "Proof Type", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 63, 2, "Proof Description", 16))

        ' Birth location is split across two master fields: 81, 'Party Birth City', and 59, 'Party
        ' Birthplace', which is labelled 'State of Birth' here.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 81, 2, "City of Birth", 17))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 59, 2, "State of Birth", 18))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 64, 2, "Last Name at Birth", 19))

        ' Applicant Address
        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, MarriageStates.Colorado)

        ' Applicant Additional Information
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 91, 5, "Marital Status", 60))
        ' This group is written with MarriageFieldTypeID 5, which the types batch names 'Party
        ' Information - Statistical'. Field 53, 'Party Date Ended', follows field 91 ('Party
        ' Classification', labelled 'Marital Status') at sort order 61.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 53, 5, "End Date", 61))
        ' Field 61, 'Party Previous Marriage Location', and field 108 in the parent group both
        ' carry the label 'City & State', so a label need not be unique within a state. The
        ' ampersand is plain text inside the quoted SQL string.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 61, 5, "City & State", 62))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 60, 5, "Court Type", 63))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 93, 5, "Previous Spouse/Partner Name", 64))

        ' Applicant Parent Information
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 100, 8, "Type", 70))
        ' Parent rows use type 8 with sort orders 70 to 72. Colorado takes the single full-name
        ' field 104 rather than the separate first, middle and last name fields 101 to 103.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 104, 8, "Full Name", 71))
        ' Sort order 72 is the last row this sub writes itself. The witness rows come from the
        ' shared helper, which receives only the builder and the state.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 1, 108, 8, "City & State", 72))

        ' Witness Information
        _GetStandardMarriageWitnessFieldsInsertStatements(stringBuilderInserts, MarriageStates.Colorado)

    End Sub

#End Region

End Class
End Namespace
