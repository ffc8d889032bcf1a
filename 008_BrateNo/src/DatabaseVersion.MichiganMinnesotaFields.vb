' Builds the SQL INSERT text that registers Michigan's and Minnesota's marriage form fields in
' MarriageStateFields, and appends every statement to a StringBuilder the caller supplies. Each
' state method mixes calls to shared standard helpers, which receive the state as an enum value,
' with hand-written rows that hard-code the numeric state ID, field ID, field type ID, label and
' sort order. Nothing is executed or returned here: the caller owns the builder and decides what
' to do with the text. Both methods only add to the builder, so calling one twice writes its rows
' twice.
Imports System.Text

Namespace BrateNo
Partial Public Class DatabaseVersion

#Region "State Fields"

    Private Sub _GetMichiganMarriageStateFieldsInsertStatements(ByVal stringBuilderInserts As StringBuilder)

        ' The three flags passed here (False, False, True) are the same ones Minnesota passes, so
        ' both states get the same variant of these shared rows, differing only in the state enum.
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Michigan, False, False, True)

        ' Michigan passes False as the second flag where Minnesota passes True, and that argument
        ' is the only difference between the two states' calls to this helper.
        _GetStandardOfficientFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Michigan, False, False)

        ' Of these two states, only Michigan calls this helper. Minnesota writes its field type 10
        ' rows, Marriage Location through How Applicants Related, by hand instead.
        _GetStandardCeremonyOtherFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Michigan)

        ' Each literal row hard-codes state ID 8 while the helpers above get the Michigan enum, so
        ' moving these rows to another state means editing both. Field type 2 rows here use sort
        ' orders 10 to 16. The label in {3} is copied verbatim between single quotes, so any
        ' apostrophe in a label must be written doubled.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 41, 2, "First Name", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 42, 2, "Middle Name", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 43, 2, "Last Name", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 44, 2, "Maiden", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 51, 2, "DOB", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 97, 2, "Age", 15))

        ' SSN takes sort order 16 here, after Age, whereas Minnesota puts the same field ID 45 at
        ' 14, ahead of DOB. Ordering is chosen per state row, not fixed per field.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 45, 2, "SSN", 16))

        ' Both states call this helper at the same point, after their type 2 name rows and before
        ' the rows that start at sort order 60.
        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Michigan)

        ' Field 52 is labelled Previous Marriages with type 6 here, while Minnesota stores the
        ' same field ID as Number of Marriages under type 7. Both the type and the label are set
        ' per state row.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 52, 6, "Previous Marriages", 60))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 83, 6, "Day Phone Number", 61))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 59, 6, "Birthplace", 62))

        ' Field IDs 104 and 108 appear in both states under type 8 but with different labels. Here
        ' they are Full Name and Birthplace, and in Minnesota they are Guardian's Name and City &
        ' State. FieldLabel therefore belongs to the state row, not to the field.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 104, 8, "Full Name", 70))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 8, 108, 8, "Birthplace", 71))

        ' Witness rows are appended last for Michigan. Minnesota makes no witness helper call in
        ' this file.
        _GetStandardMarriageWitnessFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Michigan)

    End Sub

    'Minnesota - 6
    Private Sub _GetMinnesotaMarriageStateFieldsInsertStatements(ByVal stringBuilderInserts As StringBuilder)

        ' Minnesota writes far more rows by hand than Michigan, each with state ID 6 hard-coded
        ' while its helpers get the Minnesota enum. It calls the officiant helper late, so those
        ' rows come between the type 11 rows (90 to 93) and the type 13 and 14 rows (110 to 113)
        ' in the script.
        _GetStandardMarriageLicenseApplicationInformationInserts(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Minnesota, False, False, True)

        ' These labels are shorter than Michigan's (First, Middle, Last) for the same field IDs 41
        ' to 43. The type 2 block runs sort orders 10 to 23 to make room for Race, married names,
        ' Sex, Birthplace and Felony Jurisdiction.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 41, 2, "First", 10))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 42, 2, "Middle", 11))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 43, 2, "Last", 12))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 44, 2, "Maiden", 13))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 45, 2, "SSN", 14))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 51, 2, "DOB", 15))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 97, 2, "Age", 16))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 57, 2, "Race", 17))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 72, 2, "Married First Name", 18))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 73, 2, "Married Middle Name", 19))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 74, 2, "Married Last Name", 20))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 90, 2, "Sex", 21))
        ' Field 59 is a type 2 row at 22 here, but in Michigan it is a type 6 row at 62.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 59, 2, "Birthplace", 22))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 79, 2, "Felony Jurisdiction", 23))

        _GetStandardPartyAddressFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Minnesota)

        ' Prior-marriage rows use field type 7 and sort orders 60 to 67. Michigan fills the same
        ' range from 60 with type 6 rows.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 52, 7, "Number of Marriages", 60))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 56, 7, "How Last Marriage Terminated", 61))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 53, 7, "Date Terminated", 62))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 61, 7, "Place of Termination", 63))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 60, 7, "Court Where Terminated", 64))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 75, 7, "Previous First Name", 65))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 76, 7, "Previous Middle Name", 66))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 77, 7, "Previous Last Name", 67))


        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 100, 8, "Type", 70))
        ' The label is written as Guardian''s Name because String.Format copies it unchanged
        ' between the single quotes of the SQL literal, and a doubled quote there stands for one
        ' apostrophe. A single apostrophe would end the string early.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 104, 8, "Guardian''s Name", 71))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 108, 8, "City & State", 72))

        ' Type 10 rows at sort orders 80 to 85 are spelled out here rather than generated by a
        ' shared helper, so changes to them affect Minnesota only.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 27, 10, "Marriage Location", 80))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 14, 10, "Ceremony City", 81))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 15, 10, "Ceremony County", 82))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 10, 10, "Ceremony Type", 83))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 3, 10, "Ceremony Date", 84))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 13, 10, "How Applicants Related", 85))

        ' Type 11 rows at 90 to 93 add a Street, City, State and Zip set of their own. It is
        ' separate from whatever the party address helper appended earlier.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 21, 11, "Street", 90))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 22, 11, "City", 91))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 23, 11, "State", 92))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 24, 11, "Zip", 93))

        ' This call comes after the type 11 rows and before the type 13 recording rows. It passes
        ' True as the second flag where Michigan passes False.
        _GetStandardOfficientFieldsInsertStatements(stringBuilderInserts, BrateNo.Common.Enums.MarriageStates.Minnesota, False, True)

        ' Rows 110 to 113 finish Minnesota's set. The single type 14 Full Name row continues the
        ' 110s numbering rather than opening a new band of ten.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 28, 13, "Recorded/Filed Date", 110))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 29, 13, "Recorded/Filed By", 111))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 30, 13, "Title", 112))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 113, 14, "Full Name", 113))


    End Sub

#End Region

End Class
End Namespace
