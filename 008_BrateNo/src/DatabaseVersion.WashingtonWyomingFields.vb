' Builds the MarriageStateFields rows for Washington and Wyoming as SQL INSERT text appended to a
' StringBuilder that the caller supplies, and includes shared helpers that write the officiant,
' ceremony and witness field groups for any state. Each state method calls those helpers and adds
' its own hard-coded INSERT lines, so one builder collects a state's full field set in a fixed
' append order. Every row holds a state ID, a field ID, a field type ID, a display label and a
' sort order. The methods return nothing; their only output is the text added to the builder.
Imports BrateNo.Common.Enums
Imports AlbeTec.HelperClasses
Imports AlbeTec.Models
Imports BrateNoControlLibrary
Imports BrateNo.BrateNoUtilities.DatabaseVersion
Imports System.Xml.Serialization
Imports System.Data.Linq
Imports DevExpress.Utils

Namespace BrateNo
Partial Public Class DatabaseVersion

    ''' <summary>
    ''' Writes Washington's rows in this order: license application rows from a shared helper,
    ''' officiant rows, ceremony rows at sort orders 120-124, party rows at 10-18, address rows at
    ''' 60-64, type-8 rows at 70-72, then witness rows at 130-133. The inline lines hard-code state
    ''' ID 4, while the helpers receive MarriageStates.Washington and cast it. The literal must
    ''' equal that enum's value, or one state's fields would be stored under two IDs.
    ''' </summary>
    Private Sub _GetWashingtonMarriageStateFieldsInsertStatements(stringBuilderInserts As System.Text.StringBuilder)

        ' License application rows are appended first. The three Boolean switches go to the helper
        ' unchanged, and Wyoming passes the same True, True, False combination.
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, Common.Enums.MarriageStates.Washington, True, True, False)

        ' Phone on and credentials off adds eight officiant rows at sort orders 100 through 107:
        ' the seven base rows plus Phone. Slot 108 stays unused for Washington.
        _GetStandardOfficientFieldsInsertStatements(stringBuilderInserts, Common.Enums.MarriageStates.Washington, True, False)

        ' Ceremony rows share type ID 10 and take sort orders 120-124. By SortOrder they fall
        ' after the officiant rows and before the witness rows at 130-133, even though they are
        ' appended ahead of the party and address rows. Append position and SortOrder are
        ' independent.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 10, 10, "Ceremony Type", 120))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 14, 10, "Ceremony City", 121))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 15, 10, "Ceremony County", 122))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 17, 10, "Ceremony State", 123))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 3, 10, "Ceremony Date", 124))

        ' Party rows use type ID 2 with sort orders 10-18, the lowest values for the state, so
        ' they come first by SortOrder although they are appended after the officiant and ceremony
        ' rows.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 41, 2, "First", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 42, 2, "Middle", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 43, 2, "Last", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 64, 2, "Birth Name", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 45, 2, "SSN", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 51, 2, "DOB", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 97, 2, "Age", 16))
        ' FieldLabel is per-state text. Field ID 50 is labelled State/Country of Birth here and
        ' POB in the Wyoming method.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 50, 2, "State/Country of Birth", 17))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 98, 2, "Marital Status", 18))

        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, Common.Enums.MarriageStates.Washington)

        ' Address rows use type ID 4 with sort orders 60-64. County (field 71) sits at 63, ahead
        ' of Zip (field 69) at 64, so field ID order and SortOrder differ.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 66, 4, "Street", 60))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 67, 4, "City", 61))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 68, 4, "State", 62))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 71, 4, "County", 63))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 69, 4, "Zip", 64))

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 100, 8, "Type", 70))
        ' The label goes inside the single-quoted SQL literal '{3}', so an apostrophe has to be
        ' doubled. For example, Guardian''s Name becomes 'Guardian''s Name' in the statement and
        ' is stored as Guardian's Name. A single apostrophe would end the literal early and break
        ' the statement.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 104, 8, "Guardian''s Name", 71))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 4, 107, 8, "POB", 72))

        ' Witness rows finish the Washington set at sort orders 130-133, six above the last
        ' ceremony row at 124.
        _GetStandardMarriageWitnessFieldsInsertStatements(stringBuilderInserts, Common.Enums.MarriageStates.Washington)
    End Sub

    ''' <summary>
    ''' Builds Wyoming's rows the same way, with state ID 5 instead of 4 and a different set of
    ''' fields. The ceremony rows at 110-116 add Returned Date, Returned By and Title and leave out
    ''' Ceremony County. SSN moves to sort order 60 after the address helper. The type-8 group has
    ''' six rows at 70-75. The witness rows are written inline instead of through the witness
    ''' helper.
    ''' </summary>
    Private Sub _GetWyomingMarriageStateFieldsInsertStatements(stringBuilderInserts As System.Text.StringBuilder)

        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, Common.Enums.MarriageStates.Wyoming, True, True, False)

        ' With both flags off, only the seven base officiant rows at 100-106 are written, with no
        ' Phone or Credentials Recorded row.
        _GetStandardOfficientFieldsInsertStatements(stringBuilderInserts, Common.Enums.MarriageStates.Wyoming, False, False)

        ' Ceremony rows start at 110 here, so the seven rows at 110-116 fall between the officiant
        ' rows (100-106) and the inline witness rows (120-122) without overlapping either.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 10, 10, "Ceremony Type", 110))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 14, 10, "Ceremony City", 111))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 17, 10, "Ceremony State", 112))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 3, 10, "Ceremony Date", 113))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 18, 10, "Returned Date", 114))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 19, 10, "Returned By", 115))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 20, 10, "Title", 116))

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 41, 2, "First", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 42, 2, "Middle", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 43, 2, "Last", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 44, 2, "Birth Name", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 51, 2, "DOB", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 97, 2, "Age", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 50, 2, "POB", 16))

        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, Common.Enums.MarriageStates.Wyoming)

        ' SSN keeps the party type ID 2 but takes sort order 60, which puts it after the party
        ' rows at 10-16 by SortOrder. It is appended after the address helper call rather than
        ' with the other party rows.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 45, 2, "SSN", 60))

        ' This type-8 group at 70-75 splits the name into First, Middle, Last and Maiden rows.
        ' Washington's group has a single Guardian's Name row at 71 and ends at 72.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 100, 8, "Type", 70))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 101, 8, "First Name", 71))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 102, 8, "Middle Name", 72))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 103, 8, "Last Name", 73))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 111, 8, "Maiden Name", 74))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 107, 8, "POB", 75))

        ' These three rows reuse witness field IDs 113, 114 and 116 with type ID 14 at sort orders
        ' 120-122. Unlike the shared witness helper, they leave out County (115) and use the 120s
        ' instead of 130-133.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 113, 14, "Full Name", 120))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 114, 14, "City", 121))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 5, 116, 14, "State", 122))

    End Sub

    ''' <summary>
    ''' Appends the officiant group (type ID 12, field IDs 117-123 at sort orders 100-106) for any
    ''' state, taking the state ID from the enum. Each flag adds one optional row in a reserved
    ''' slot: includePhone adds field 124 at 107, and includeCredentials adds field 125 at 108.
    ''' Either flag can be set without renumbering the other rows. For example, passing True for
    ''' both gives nine rows at 100-108.
    ''' </summary>
    Private Sub _GetStandardOfficientFieldsInsertStatements(stringBuilderInserts As System.Text.StringBuilder, marriageState As Common.Enums.MarriageStates, includePhone As Boolean, includeCredentials As Boolean)

        ' CInt(marriageState) writes the enum's underlying integer into MarriageStateID. The seven
        ' base rows are appended whatever the flags are.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 117, 12, "First Name", 100))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 118, 12, "Last Name", 101))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 119, 12, "Title", 102))

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 120, 12, "Street", 103))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 121, 12, "City", 104))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 122, 12, "State", 105))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 123, 12, "Zip", 106))
        If includePhone Then
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 124, 12, "Phone", 107))
        End If
        ' Credentials Recorded keeps slot 108 even when Phone is left out. With includePhone False
        ' and includeCredentials True, the rows run 100-106 and then 108.
        If includeCredentials Then
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 125, 12, "Credentials Recorded", 108))
        End If
    End Sub

    ''' <summary>
    ''' Appends three ceremony rows (type ID 10, fields 14, 15 and 3, labelled City, County and
    ''' Date) at sort orders 120-122 for the given state. It writes no Ceremony Type or Ceremony
    ''' State row, so a caller that needs those must add them.
    ''' </summary>
    Private Sub _GetStandardCeremonyOtherFieldsInsertStatements(stringBuilderInserts As System.Text.StringBuilder, marriageState As Common.Enums.MarriageStates)

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 14, 10, "Ceremony City", 120))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 15, 10, "Ceremony County", 121))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 3, 10, "Ceremony Date", 122))

    End Sub

    ''' <summary>
    ''' Appends the four witness rows (type ID 14, field IDs 113-116, labelled Full Name, City,
    ''' County and State) at sort orders 130-133. The state ID comes from casting the enum, so
    ''' callers pass only the state and no hard-coded ID.
    ''' </summary>
    Private Sub _GetStandardMarriageWitnessFieldsInsertStatements(stringBuilderInserts As System.Text.StringBuilder, marriageState As Common.Enums.MarriageStates)

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 113, 14, "Full Name", 130))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 114, 14, "City", 131))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 115, 14, "County", 132))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 116, 14, "State", 133))

    End Sub

End Class
End Namespace
