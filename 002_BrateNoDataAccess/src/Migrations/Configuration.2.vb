Imports System.Data.Entity
Imports System.Data.Entity.Migrations
Imports System.Text
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO
Imports BrateNo.Common
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.DAL
Imports BrateNoSecUtil

Namespace Migrations
    Partial Public NotInheritable Class Configuration
        Inherits DbMigrationsConfiguration(Of BrateNoDataContext)

        ''' <summary>
        ''' EF6 calls Seed every time migrations are applied, even when none are pending, so every
        ''' step here has to be safe to repeat. Each one is an upsert keyed on a fixed ID, an IF NOT
        ''' EXISTS guard, or a one-time conversion gated by a flag option that is written after the
        ''' work is done. Renaming a flag key or dropping a guard makes that step run again against
        ''' data it has already converted.
        ''' </summary>
        Protected Overrides Sub Seed(context As BrateNoDataContext)
            ' Both DALs are built from the context's connection string, not from the context
            ' itself. Every option or customer read and write made through them therefore bypasses
            ' the context's change tracker and is not part of any SaveChanges call below. Option
            ' flags written through optionsDal take effect on their own, apart from the entity
            ' saves that come before or after them.
            Dim optionsDal As New OptionsDal(context.Database.Connection.ConnectionString)
            ' customerDal is used by one step only, the selection-name fill further down. There it
            ' decides whether a customer's name needs the customer ID appended.
            Dim customerDal As New CustomerDal(context.Database.Connection.ConnectionString)
            ' license_control_type is kept as a string and tested in three ways further down, each
            ' behind IsNumeric so that non-numeric text skips the step: CDbl equal to 5.0 for the
            ' Wyoming block, CInt equal to 1 for the Non-Binary gender, and CInt equal to 2 for
            ' the Missouri steps. CInt rounds, so "2.4" counts as 2, while "5.1" fails the exact
            ' CDbl test.
            Dim licenseControlType As String = optionsDal.GetOptionValue(New OptionCriteria("license_control_type"))
            ' office_state is compared case-insensitively with "wy" and "MO" by calling Equals on
            ' this value, so the state checks depend on GetOptionValue returning a string here.
            ' The title report check calls Equals with no other condition in front of it, so it is
            ' reached on every seed.
            Dim officeState As String = optionsDal.GetOptionValue(New OptionCriteria("office_state"))

            ' One-time conversion of the old caps_lock_on option into the per-area uppercase
            ' options. SingleOrDefault throws if the key appears more than once.
            Dim capsLockOnOption = (From optionEntity As OptionEntity In context.OptionEntities
                                   Where optionEntity.OptionKey = "caps_lock_on").SingleOrDefault

            ' A missing row means either that the option never existed or that an earlier seed
            ' already converted and removed it. Both cases skip the whole block.
            If capsLockOnOption IsNot Nothing Then
                ' Only "yes" or "true", in any case, turns the uppercase options on. Any other
                ' value just drops the old option. OptionValue must not be Nothing here.
                Dim checkForUpperCaseDocuments As Boolean = (capsLockOnOption.OptionValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse _
                                                             capsLockOnOption.OptionValue.Equals("true", StringComparison.OrdinalIgnoreCase))
                ' For example, "YES" and "True" both turn the uppercase options on. "1", "on" or
                ' an empty value only remove the old row and leave the uppercase options as they
                ' are.
                If checkForUpperCaseDocuments Then
                    ' These UPDATEs only touch rows that already exist. A missing uppercase_* key
                    ' is not created.
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_documents'")
                    ' Each UPDATE runs at once as its own command, outside the change tracker. If
                    ' one throws, Seed stops before caps_lock_on is removed, so the next seed
                    ' repeats the whole set. Setting 'True' again on keys that were already
                    ' updated does no harm.
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_receipts'")
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_ml'")
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_titles'")
                    ' Keys are matched exactly here, so a key stored with different spacing is not
                    ' updated by these statements and stays as it was.
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_torrens'")
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_erec'")
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_instrumenttype'")
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_customers'")
                    ' This is the last key matched by plain equality. Only the party lookup key
                    ' below is compared after LTRIM, so a key with leading spaces is missed by
                    ' every statement above it.
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                       "WHERE OptionKey = 'uppercase_citysubdivision'")
                    ' LTRIM also matches a key stored with leading spaces.
                    context.Database.ExecuteSqlCommand("UPDATE [dbo].[Options] SET [OptionValue] = 'True' " +
                                                      "WHERE LTRIM(OptionKey) = 'uppercase_partylookup'")
                End If
                ' Removing caps_lock_on is what makes this conversion run once. The next seed
                ' finds no row and skips the whole block, so the removal must stay outside the
                ' inner If.
                context.OptionEntities.Remove(capsLockOnOption)
                ' This save commits only the removal tracked on the context, because the raw
                ' UPDATEs above were already applied when they ran. If the save fails, the row
                ' stays, and the next seed runs the UPDATEs again before it retries the removal.
                context.SaveChanges()
            End If

            ' Both tables must be empty. When either already holds a row, none of the four calls
            ' below runs, so a database with only one of the two tables filled is left as it is by
            ' this step.
            If Not context.SourceEntities.Any AndAlso Not context.ReturnMethodEntities.Any Then
                _InsertDefaultReturnMethods(context)
                _InsertDefaultSources(context)
                _InsertDefaultSourceReturnMethods(context)
                _UpdateCustomerSourceAndReturnMethods(context)
            End If

            ' Applies to Wyoming offices on license control type 5 only. CDbl makes "5" and "5.0"
            ' compare equal. Each race below is upserted by its exact Race text. A missing row is
            ' inserted as active. An existing row only has ExportValue, and AdditionalRace where
            ' listed, rewritten, so Active and other columns keep their current values.
            If IsNumeric(licenseControlType) AndAlso CDbl(licenseControlType) = 5.0 AndAlso officeState.Equals("wy", StringComparison.OrdinalIgnoreCase) Then
                ' Export values are distinct across the seventeen races this method writes. They
                ' run from 1 to 18, with 15 unused, and PREFER NOT TO ANSWER takes 18 further
                ' down. The batch runs on every seed for these offices, so a hand-edited
                ' ExportValue on an existing row is put back here.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'WHITE') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('WHITE', 1, 17, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 17 WHERE Race = 'WHITE'" +
                                                   "END ")
                ' Each race is matched on its Race text alone. A row spelled differently counts as
                ' missing, and a second row with this exact spelling is inserted beside it.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'BLACK OR AFRICAN AMERICAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('BLACK OR AFRICAN AMERICAN', 1, 3, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 3 WHERE Race = 'BLACK OR AFRICAN AMERICAN'" +
                                                   "END ")
                ' AdditionalRace is forced to 1 only here and on the OTHER rows below. Races
                ' inserted with 0 keep whatever AdditionalRace they already hold.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'AMERICAN INDIAN OR ALASKA NATIVE') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('AMERICAN INDIAN OR ALASKA NATIVE', 1, 1, 1) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 1, AdditionalRace = 1 WHERE Race = 'AMERICAN INDIAN OR ALASKA NATIVE'" +
                                                   "END ")
                ' This INSERT is written across two string pieces, but the joined statement has
                ' the same shape as the single-line INSERTs around it. Both pieces carry their own
                ' spacing, so joining them does not run words together.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'ASIAN INDIAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, " +
                                                   " AdditionalRace) VALUES('ASIAN INDIAN', 1, 2, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 2 WHERE Race = 'ASIAN INDIAN'" +
                                                   "END ")
                ' CHINESE is placed at 16 by the one-time sort pass below, between ASIAN INDIAN at
                ' 12 and FILIPINO at 20.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'CHINESE') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('CHINESE', 1, 4, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 4 WHERE Race = 'CHINESE'" +
                                                   "END ")
                ' An existing FILIPINO row keeps the AdditionalRace value it already has. Only its
                ' ExportValue is set back to 5.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'FILIPINO') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('FILIPINO', 1, 5, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 5 WHERE Race = 'FILIPINO'" +
                                                   "END ")
                ' Export values and display order are independent. WHITE exports 17 yet sorts
                ' first at 1, while AMERICAN INDIAN OR ALASKA NATIVE exports 1 and sorts at 8.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'JAPANESE') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('JAPANESE', 1, 7, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 7 WHERE Race = 'JAPANESE'" +
                                                   "END ")
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'KOREAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('KOREAN', 1, 8, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 8 WHERE Race = 'KOREAN'" +
                                                   "END ")
                ' VIETNAMESE exports 16, the highest value among the Asian rows, yet it sorts at
                ' 32, ahead of OTHER ASIAN at 36.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'VIETNAMESE') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('VIETNAMESE', 1, 16, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 16 WHERE Race = 'VIETNAMESE'" +
                                                   "END ")
                ' OTHER ASIAN is one of four rows whose AdditionalRace is forced to 1 on both
                ' insert and update. The others are AMERICAN INDIAN OR ALASKA NATIVE, OTHER
                ' PACIFIC ISLANDER and OTHER.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'OTHER ASIAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('OTHER ASIAN', 1, 11, 1) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 11, AdditionalRace = 1 WHERE Race = 'OTHER ASIAN'" +
                                                   "END ")
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'NATIVE HAWAIIAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('NATIVE HAWAIIAN', 1, 9, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 9 WHERE Race = 'NATIVE HAWAIIAN'" +
                                                   "END ")
                ' GUAMANIAN OR CHAMORRO exports 6 but sorts at 44. That puts it after NATIVE
                ' HAWAIIAN at 40, which exports 9.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'GUAMANIAN OR CHAMORRO') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('GUAMANIAN OR CHAMORRO', 1, 6, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 6 WHERE Race = 'GUAMANIAN OR CHAMORRO'" +
                                                   "END ")
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'SAMOAN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('SAMOAN', 1, 13, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 13 WHERE Race = 'SAMOAN'" +
                                                   "END ")
                ' OTHER PACIFIC ISLANDER closes the Pacific rows at sort 52. As with OTHER ASIAN,
                ' an existing row has its AdditionalRace reset to 1 on every run.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'OTHER PACIFIC ISLANDER') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('OTHER PACIFIC ISLANDER', 1, 12, 1) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 12, AdditionalRace = 1 WHERE Race = 'OTHER PACIFIC ISLANDER'" +
                                                   "END ")
                ' OTHER is the last of the four rows whose AdditionalRace is forced to 1. UNKNOWN,
                ' which follows, is inserted with 0 and keeps its stored value on update.
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'OTHER') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('OTHER', 1, 10, 1) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 10, AdditionalRace = 1 WHERE Race = 'OTHER'" +
                                                   "END ")
                context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'UNKNOWN') " +
                                                   "BEGIN " +
                                                   "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace) VALUES('UNKNOWN', 1, 14, 0) " +
                                                   "END " +
                                                   "ELSE " +
                                                   "BEGIN " +
                                                   "UPDATE MarriageRaces SET ExportValue = 14 WHERE Race = 'UNKNOWN'" +
                                                   "END ")


                ' ExecuteSqlCommand returns the rows affected. That count is above zero only on
                ' the run that inserts the two field rows. When the IF finds Notes already
                ' present, the batch returns no positive count, so everything inside the If below
                ' runs once. IDENTITY_INSERT is turned on so the enum values can be written as
                ' keys. It is turned off again because only one table per session may have it on.
                Dim result = context.Database.ExecuteSqlCommand("IF Not EXISTS (SELECT MarriageFieldID FROM MarriageFields WHERE MarriageFieldID = " &
                                                                CStr(MarriageFields.Notes) &
                                                                ") " &
                                                                "BEGIN " &
                                                                "SET IDENTITY_INSERT MarriageFields ON; " &
                                                                "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (" & CStr(MarriageFields.Notes) & ", 'License Notes');" &
                                                                "INSERT INTO MarriageFields (MarriageFieldID, Description) Values (" & CStr(MarriageFields.PartyForeignState) & ", 'Party Birthplace Foreign State');" &
                                                                "SET IDENTITY_INSERT MarriageFields OFF; " &
                                                                "END")

                ' The fields below are written only on the seed whose batch actually inserts the
                ' two MarriageFields rows. A Wyoming type-5 office whose Notes field row already
                ' existed before that point skips this block on every run. Its state field rows,
                ' the new labels and sort slots, and the requirement flags are then not set by
                ' this method.
                If result > 0 Then
                    ' The INSERT statements have no column list. The five values after the label
                    ' follow the column order of MarriageStateFields, so adding or reordering a
                    ' column in that table breaks them.
                    context.Database.ExecuteSqlCommand("IF Not EXISTS (SELECT MarriageFieldID FROM MarriageStateFields WHERE MarriageStateID = " &
                                                 CStr(MarriageStates.Wyoming) &
                                                 " AND MarriageFieldID = " &
                                                 CStr(MarriageFields.Notes) &
                                                 ") " &
                                                 "BEGIN " &
                                                 "INSERT INTO MarriageStateFields VALUES (" &
                                                 CStr(MarriageStates.Wyoming) & ", " &
                                                 CStr(MarriageFields.Notes) & ", " &
                                                 CStr(MarriageFieldTypes.StateSpecificInformation) & ", 'State Export Notes', 0, 1, 0, 1, 7); " &
                                                 "INSERT INTO MarriageStateFields VALUES (" &
                                                 CStr(MarriageStates.Wyoming) & ", " &
                                                 CStr(MarriageFields.Suffix) & ", " &
                                                 CStr(MarriageFieldTypes.CustomerInformation) & ", 'Suffix', 0, 1, 0, 1, 13); " &
                                                 "INSERT INTO MarriageStateFields VALUES (" &
                                                 CStr(MarriageStates.Wyoming) & ", " &
                                                 CStr(MarriageFields.PhoneNumber) & ", " &
                                                 CStr(MarriageFieldTypes.CustomerInformation) & ", 'Phone Number', 0, 1, 0, 1, 65); " &
                                                 "INSERT INTO MarriageStateFields VALUES (" &
                                                 CStr(MarriageStates.Wyoming) & ", " &
                                                 CStr(MarriageFields.Sex) & ", " &
                                                 CStr(MarriageFieldTypes.CustomerInformation) & ", 'Sex', 0, 1, 0, 1, 75); " &
                                                 "INSERT INTO MarriageStateFields VALUES (" &
                                                 CStr(MarriageStates.Wyoming) & ", " &
                                                 CStr(MarriageFields.Race) & ", " &
                                                 CStr(MarriageFieldTypes.Race) & ", 'Race', 0, 1, 0, 1, 10); " &
                                                 "END")
                    ' Gives maiden name and birthplace new labels and slots them next to the rows
                    ' above. Suffix is 13, Maiden Name 14 and Birthplace 15.
                    context.Database.ExecuteSqlCommand("UPDATE MarriageStateFields SET SortOrder = 14, FieldLabel = 'Maiden Name' WHERE MarriageStateID = " &
                                                          CStr(MarriageStates.Wyoming) & " AND MarriageFieldId = " & CStr(MarriageFields.LicenseeMaidenName) & "; " & _
                                                          "UPDATE MarriageStateFields SET SortOrder = 15, FieldLabel = 'Birthplace' WHERE MarriageStateID = " &
                                                          CStr(MarriageStates.Wyoming) & " AND MarriageFieldId = " & CStr(MarriageFields.LicenseeBirthPlace) & "; " & _
                                                          "UPDATE MarriageStateFields SET SortOrder = 70 WHERE MarriageStateID = " &
                                                          CStr(MarriageStates.Wyoming) & " AND MarriageFieldId = " & CStr(MarriageFields.LicenseeForeignState) & "; ")
                    ' Builds "a,b,111" from the two enum values and the literal 111. The result
                    ' goes straight into the IN lists below.
                    Dim requiredFieldIds As String = String.Format("{0},{1},{2}",
                                                              CInt(MarriageFields.LicenseeMaidenName),
                                        CInt(MarriageFields.Race),
                                        111)
                    ' The NOT IN and IN lists split the Wyoming fields into two disjoint sets.
                    ' Every field outside the list is required at process and record time, and the
                    ' listed fields only warn.
                    context.Database.ExecuteSqlCommand("UPDATE MarriageStateFields SET WarnProcess = 0, RequireProcess = 1, WarnRecord=0, RequireRecord = 1 " &
                                                       "WHERE MarriageStateID = " & CStr(MarriageStates.Wyoming) &
                                                       " AND MarriageFieldID Not IN (" & requiredFieldIds & "); " &
                                                       "UPDATE MarriageStateFields SET WarnProcess = 1, RequireProcess = 0, WarnRecord=1, RequireRecord = 0 " &
                                                       "WHERE MarriageStateID = " & CStr(MarriageStates.Wyoming) &
                                                       " AND MarriageFieldID IN (" & requiredFieldIds & "); ")
                End If
                ' This runs only while every race still has SortOrder 0, so the first assignment
                ' wins and later manual ordering is kept. Orders step by 4 and leave gaps. For
                ' example, PREFER NOT TO ANSWER at 75 lands after UNKNOWN at 60.
                context.Database.ExecuteSqlCommand("if not exists (SELECT RaceID from MarriageRaces WHERE SortOrder <> 0) " & _
                                                   "BEGIN " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 1 WHERE Race = 'WHITE' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 4 WHERE Race = 'BLACK Or AFRICAN AMERICAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 8 WHERE Race = 'AMERICAN INDIAN OR ALASKA NATIVE' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 12 WHERE Race = 'ASIAN INDIAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 16 WHERE Race = 'CHINESE' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 20 WHERE Race = 'FILIPINO' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 24 WHERE Race = 'JAPANESE' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 28 WHERE Race = 'KOREAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 32 WHERE Race = 'VIETNAMESE' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 36 WHERE Race = 'OTHER ASIAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 40 WHERE Race = 'NATIVE HAWAIIAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 44 WHERE Race = 'GUAMANIAN OR CHAMORRO' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 48 WHERE Race = 'SAMOAN' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 52 WHERE Race = 'OTHER PACIFIC ISLANDER' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 56 WHERE Race = 'OTHER' " & _
                                                   "UPDATE MarriageRaces " & _
                                                   "SET SortOrder = 60 WHERE Race = 'UNKNOWN' " & _
                                                   "END")
                If IsNumeric(licenseControlType) AndAlso CDbl(licenseControlType) = 5.0 AndAlso officeState.Equals("wy", StringComparison.OrdinalIgnoreCase) Then
                    ' Unlike the race upserts above, this one also sets SortOrder. This race is
                    ' placed at 75 even after the one-time sort pass has already run.
                    context.Database.ExecuteSqlCommand("IF NOT EXISTS (SELECT RaceID FROM MarriageRaces WHERE Race = 'PREFER NOT TO ANSWER') " &
                                                     "BEGIN " &
                                                     "INSERT INTO MarriageRaces (Race, Active, ExportValue, AdditionalRace, SortOrder) VALUES('PREFER NOT TO ANSWER', 1, 18, 0, 75) " &
                                                     "END " &
                                                     "ELSE " &
                                                     "BEGIN " &
                                                     "UPDATE MarriageRaces SET ExportValue = 18, SortOrder = 75 WHERE Race = 'PREFER NOT TO ANSWER'" &
                                                     "END ")
                End If

                ' This check sits inside the Wyoming type-5 block, so the FTP options below are
                ' written only for offices that also have license control type 5.
                If officeState.Equals("WY", StringComparison.OrdinalIgnoreCase) Then
                    ' These UPDATEs run on every seed for those offices, so a value changed by
                    ' hand in the Options table is put back each time. A key with no row is not
                    ' created.
                    context.Database.ExecuteSqlCommand("UPDATE OPTIONS SET OptionValue = 'titles-filestore.example' WHERE OptionKey = 'TitlesFTPServer'")
                    ' The directory is set to an empty string rather than to NULL, so the option
                    ' row keeps a non-null value.
                    context.Database.ExecuteSqlCommand("UPDATE OPTIONS SET OptionValue = '' WHERE OptionKey = 'TitlesFTPDirectory'")
                    context.Database.ExecuteSqlCommand("UPDATE OPTIONS SET OptionValue = 'titles_ftp_user' WHERE OptionKey = 'TitlesFTPUsername'")
                    context.Database.ExecuteSqlCommand("UPDATE OPTIONS SET OptionValue = '<TITLES_FTP_PASSWORD>' WHERE OptionKey = 'TitlesFTPPassword'")

                End If

            End If

            ' The MenuItemTypes enum drives this table. Each value becomes a row keyed by its
            ' number, with the enum's description text. Rows are only added or updated, never
            ' removed, so deleting an enum member leaves its old row behind.
            Dim menuItemTypeValues = [Enum].GetValues(GetType(MenuItemTypes))

            ' Each enum value is assigned straight to the integer key. A member added to
            ' MenuItemTypes gets a row on the next seed, with its description as the text.
            For Each menuItemType As MenuItemTypes In menuItemTypeValues
                Dim _menuItemType As New MenuItemTypeEntity
                _menuItemType.MenuItemTypeID = menuItemType
                _menuItemType.Description = EnumHelpers.GetEnumDescription(menuItemType)
                ' With a key selector, AddOrUpdate looks up the stored row by MenuItemTypeID when
                ' it is called. The insert or update itself waits for the SaveChanges below.
                context.MenuItemTypeEntities.AddOrUpdate(Function(menuItemTypeEntity) menuItemTypeEntity.MenuItemTypeID, _menuItemType)
            Next

            Dim menuItemValues = [Enum].GetValues(GetType(MenuItems))

            ' MenuItemID takes explicit values from the enum, which needs IDENTITY_INSERT. The
            ' SaveChanges below also flushes the menu item type rows before any menu item refers
            ' to them.
            context.Database.ExecuteSqlCommand("SET IDENTITY_INSERT dbo.MenuItems ON")
            ' This save writes the menu item type rows and anything still pending from the earlier
            ' steps. IDENTITY_INSERT is already on for MenuItems, but no MenuItems row is in this
            ' save yet.
            context.SaveChanges()

            ' A fresh entity is built for every MenuItems member, so no values carry over from one
            ' menu item to the next.
            For Each menuItem As MenuItems In menuItemValues

                Dim _menuItem = New MenuItemEntity
                _menuItem.LinkURL = String.Empty
                ' _SetMenuItemType runs before DisplayText and MenuItemID are filled in, and
                ' _SetMenuItemExtendedProperties runs after them. The latter therefore sees the
                ' link, display text, type and ID already set.
                _SetMenuItemType(_menuItem, menuItem)
                ' The display text is the enum member's description, so changing that description
                ' changes the menu text on the next seed.
                _menuItem.DisplayText = EnumHelpers.GetEnumDescription(menuItem)
                _menuItem.MenuItemID = menuItem
                _SetMenuItemExtendedProperties(_menuItem, menuItem)
                ' Keyed on MenuItemID. AddOrUpdate copies every property, so display text or link
                ' changes made in the database are overwritten from the enum on each run.
                context.MenuItemEntities.AddOrUpdate(Function(menuItemEntity) menuItemEntity.MenuItemID, _menuItem)
            Next
            ' This save inserts or updates all menu items together while IDENTITY_INSERT is still
            ' on. The OFF statement comes only after it.
            context.SaveChanges()
            ' It is switched off right after the save, before any later step writes to another
            ' table with an identity key.
            context.Database.ExecuteSqlCommand("SET IDENTITY_INSERT dbo.MenuItems OFF")

            ' Field 130 is the witness field. Every state that already has a field of type 14 gets
            ' a "Require Witness" entry, and states without one get none.
            context.MarriageFieldEntities.AddOrUpdate(Function(fieldEntity) fieldEntity.MarriageFieldId, New MarriageFieldEntity() With {.MarriageFieldId = 130, .Description = "Witness"})
            ' The value 14 is both the filter on MarriageFieldTypeID and the type given to each
            ' witness row written below. Those rows therefore also match the filter on later runs.
            Dim typeId = 14
            ' Distinct gives each state once. ToList runs the query to the end before the loop, so
            ' the lookups AddOrUpdate makes inside the loop do not run while this query's reader
            ' is still open on the same context.
            Dim statesUsingWitness = (From msfe In context.MarriageStateFieldEntities
                                     Where msfe.MarriageFieldTypeID = typeId
                                     Select msfe.MarriageStateID Distinct).ToList

            ' Each state gets one AddOrUpdate call keyed on the composite pair. When no state uses
            ' type 14, the loop body does not run and only the Witness field row itself is queued.
            For Each item In statesUsingWitness
                ' Keyed on the (state, field) pair, so reruns update the row instead of adding
                ' another. Each run resets its label, flags and sort order to these values.
                context.MarriageStateFieldEntities.AddOrUpdate(Function(marriageStateField) New With {marriageStateField.MarriageStateID, marriageStateField.MarriageFieldID},
                New MarriageStateFieldEntity() With
                       {.MarriageFieldID = 130, .MarriageStateID = item, .MarriageFieldTypeID = 14, .FieldLabel = "Require Witness", .WarnProcess = False,
                        .WarnRecord = False, .RequireProcess = False, .RequireRecord = False, .SortOrder = 10})
            Next

            ' Unlike the FTP step, this check needs only the state, so it covers Wyoming offices
            ' on any license control type.
            If officeState.Equals("WY", StringComparison.OrdinalIgnoreCase) Then
                ' SingleOrDefault throws if two definitions share this name.
                Dim _titleReportDefinitionEntity = (From item In context.ReportDefinitionEntities
                                                       Where item.Name = "8_5x11_Title").SingleOrDefault

                ' Only a missing definition or one with a blank layout is written, so an existing
                ' layout is never replaced here.
                If _titleReportDefinitionEntity Is Nothing OrElse String.IsNullOrWhiteSpace(_titleReportDefinitionEntity.LayoutData) Then
                    ' A missing definition gets a new entity. An existing definition with a blank
                    ' layout is reused, so its key and any other columns not set below stay as
                    ' they are.
                    If _titleReportDefinitionEntity Is Nothing Then _titleReportDefinitionEntity = New ReportDefinitionEntity
                    ' Name and description are set even on a reused row. For the name, that is the
                    ' same value the row was found by.
                    _titleReportDefinitionEntity.Name = "8_5x11_Title"
                    _titleReportDefinitionEntity.Description = "8 1/2 x 11 Title Certificate"
                    ' LayoutData comes from the embedded UpdatedWyomingTitle resource, so the
                    ' stored layout is whatever that resource holds in the built assembly.
                    _titleReportDefinitionEntity.LayoutData = My.Resources.UpdatedWyomingTitle
                    _titleReportDefinitionEntity.ReportType = 3
                    ' Without a key selector, AddOrUpdate matches on the primary key. A new entity
                    ' still carries the default key value, and when no stored row has that key it
                    ' is added. A loaded entity matches its own row and is updated.
                    context.ReportDefinitionEntities.AddOrUpdate(_titleReportDefinitionEntity)
                    ' This save must happen before the lien query, so a newly added definition has
                    ' its database ID for the sub-definition's ReportDefinitionID.
                    context.SaveChanges()

                    ' The query runs against the database, using the ReportDefinitionId that the
                    ' save above has just filled in for a new definition. SingleOrDefault throws
                    ' if two lien sub-definitions share this parent.
                    Dim lienReportSubDefinitionEntity = (From item In context.ReportSubDefinitionEntities
                                                         Where item.Name = "Liens" _
                                                         And item.ReportDefinitionID = _titleReportDefinitionEntity.ReportDefinitionId).SingleOrDefault
                    ' The lien sub-layout is rewritten whenever its parent is. It is found by name
                    ' and parent ID.
                    If lienReportSubDefinitionEntity Is Nothing Then lienReportSubDefinitionEntity = New ReportSubDefinitionEntity
                    ' Name and parent are set on both new and found rows, so a found row is
                    ' written back with the same values it was matched on.
                    lienReportSubDefinitionEntity.Name = "Liens"
                    lienReportSubDefinitionEntity.ReportDefinitionID = _titleReportDefinitionEntity.ReportDefinitionId
                    ' The lien layout comes from the UpdatedTitleLien resource and replaces
                    ' whatever layout a found row held.
                    lienReportSubDefinitionEntity.LayoutData = My.Resources.UpdatedTitleLien
                    ' This is keyed on the primary key, like the parent: a new sub-definition is
                    ' added and a found one is updated.
                    context.ReportSubDefinitionEntities.AddOrUpdate(lienReportSubDefinitionEntity)
                    ' This save writes the sub-definition together with anything else still
                    ' pending in the context.
                    context.SaveChanges()
                End If

            End If

            ' One-time fill that runs only while no customer has a selection name. Once any
            ' customer has one, later customers are not handled here.
            Dim anyCustomerSelectionNamesExist = context.CustomerEntities.Any(Function(customer) customer.SelectionName <> String.Empty AndAlso customer.SelectionName IsNot Nothing)

            If Not anyCustomerSelectionNamesExist Then
                Dim selectionName As String
                ' Every customer is visited, including those with unique names. The query is
                ' enumerated directly while each entity is changed in memory.
                For Each customer In context.CustomerEntities
                    selectionName = customer.Name
                    ' A name the DAL reports as used gets the customer ID appended, keeping
                    ' selection names apart. For example, "ABC Title" with ID 42 becomes "ABC
                    ' Title (42)".
                    If customerDal.IsCustomerNameUsed(customer.Name, customer.CustomerId) Then
                        ' The appended ID is the customer's own. If the DAL reports the name as
                        ' used for both, two customers named "ABC Title" with IDs 42 and 57 become
                        ' "ABC Title (42)" and "ABC Title (57)".
                        selectionName = String.Format("{0} ({1})", customer.Name, customer.CustomerId)
                    End If
                    ' The value is only set on the tracked entity here. Nothing reaches the
                    ' database until the save after the loop.
                    customer.SelectionName = selectionName
                Next
                ' One save writes every customer's selection name. A failure writes none of them,
                ' so every selection name stays empty and the fill runs again on the next seed.
                context.SaveChanges()
            End If

            ' AddOrUpdate without a key selector matches on the primary key, which here is the
            ' enum value.
            For Each item As MaritalStatus In [Enum].GetValues(GetType(MaritalStatus))
                Dim _maritalStatus As New MaritalStatusEntity
                ' MaritalStatusID is the enum value itself, so each stored ID lines up with a
                ' MaritalStatus member. A member removed from the enum leaves its row, because
                ' nothing here deletes.
                _maritalStatus.MaritalStatusID = item
                ' Status is the member's description text and is refreshed from the enum on every
                ' seed.
                _maritalStatus.Status = EnumHelpers.GetEnumDescription(item)
                ' No key selector is given, so the match is on the primary key, MaritalStatusID.
                context.MaritalStatusEntities.AddOrUpdate(_maritalStatus)
            Next

            ' This save writes the marital statuses. At the latest, it also writes the Witness
            ' field and its state rows queued above, which have no save of their own.
            context.SaveChanges()

            ' The sync lookup tables mirror their enums by value. Names come from the enum
            ' descriptions and are refreshed on each run.
            For Each item As SyncProcesses In [Enum].GetValues(GetType(SyncProcesses))
                Dim _processesEntity As New SyncProcessEntity
                ' ProcessID takes the enum value, which is the key the primary-key upsert below
                ' matches on.
                _processesEntity.ProcessID = item
                _processesEntity.Name = EnumHelpers.GetEnumDescription(item)
                ' As with the marital statuses, no key selector is given, so AddOrUpdate matches
                ' on the primary key.
                context.SyncProcessesEntities.AddOrUpdate(_processesEntity)
            Next

            For Each item As SyncItemTypes In [Enum].GetValues(GetType(SyncItemTypes))
                Dim _syncTypeEntity As New SyncItemTypeEntity
                ' TypeID takes the SyncItemTypes value. A member removed from the enum leaves its
                ' stored row in place.
                _syncTypeEntity.TypeID = item
                _syncTypeEntity.TypeName = EnumHelpers.GetEnumDescription(item)
                context.SyncItemTypesEntities.AddOrUpdate(_syncTypeEntity)
            Next

            For Each item As SyncActions In [Enum].GetValues(GetType(SyncActions))
                Dim _actionEntity As New SyncActionEntity
                ' ActionID takes the SyncActions value, and the description below is refreshed on
                ' every run.
                _actionEntity.ActionID = item
                _actionEntity.ActionDescription = EnumHelpers.GetEnumDescription(item)
                context.SyncActionsEntities.AddOrUpdate(_actionEntity)
            Next
            ' One save covers all three sync tables.
            context.SaveChanges()

            ' Export profile passwords are normalised in two passes. While
            ' Export_Profiles_Encrypted is absent, every layer of existing encryption is peeled
            ' off first. The second pass then applies exactly one layer.
            Dim exportProfileEncrypted = optionsDal.GetOptionValue(New OptionCriteria("Export_Profiles_Encrypted"))

            ' exportProfiles is declared without a value and stays Nothing unless the decrypt pass
            ' loads it. The encrypt pass tests for exactly that.
            Dim exportProfiles As List(Of ExportProfileEntity)
            ' Only a missing or blank flag starts the decrypt pass. "false", "True" or any other
            ' text skips it.
            If String.IsNullOrWhiteSpace(exportProfileEncrypted) Then
                ' Profiles whose password equals the empty string are filtered out in the query.
                ' ToList materialises the list, so the loop works on loaded entities while it
                ' saves.
                exportProfiles = context.ExportProfileEntities.Where(Function(item) item.Password <> "").ToList
                For Each exportProfile In exportProfiles
                    ' This is reset for each profile, so one profile ending its loop does not stop
                    ' the next one from being processed.
                    Dim successfullyDecrypted As Boolean = False
                    ' A whitespace-only password is left unchanged and is not passed to
                    ' _DecryptString.
                    If Not String.IsNullOrWhiteSpace(exportProfile.Password) Then
                        ' The loop only ends through the Catch. Each successful decrypt replaces
                        ' Password and tries again. The first failed decrypt or blank result ends
                        ' the loop and saves whatever Password holds at that point. A value that
                        ' decrypts to blank is therefore saved blank. Without the Throw, a blank
                        ' result would be fed to _DecryptString again.
                        Do Until successfullyDecrypted
                            ' For example, a value encrypted twice is decrypted twice. If the
                            ' third attempt on the resulting plain text throws, the Catch keeps
                            ' that plain text as the password.
                            Try
                                Dim _passwordValue As String = _DecryptString(exportProfile.Password)
                                ' Password changes on every successful decrypt. The value the
                                ' Catch saves is therefore the last one that decrypted without
                                ' error, or the blank result that triggered the Throw.
                                exportProfile.Password = _passwordValue
                                If String.IsNullOrWhiteSpace(exportProfile.Password) Then Throw New Exception("cannot further decrypt an exmpty string")
                            Catch
                                successfullyDecrypted = True
                                ' Each profile is saved as soon as its loop ends. If a later
                                ' profile fails, earlier ones are already stored decrypted while
                                ' the flag is still blank, so the next seed starts the decrypt
                                ' pass again for all profiles.
                                context.SaveChanges()
                            End Try
                        Loop
                    End If
                Next
            End If


            ' The decrypt pass does not write the flag, so this reads the same value. A blank or
            ' "false" flag triggers the single encryption pass.
            exportProfileEncrypted = optionsDal.GetOptionValue(New OptionCriteria("Export_Profiles_Encrypted"))

            ' When the flag reads "false", no decrypt pass ran in this seed, so each password
            ' gains one layer on top of whatever it already holds. Only a blank flag has its
            ' existing layers removed first.
            If String.IsNullOrWhiteSpace(exportProfileEncrypted) OrElse exportProfileEncrypted.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                ' exportProfiles is still Nothing when the flag was "false", because the decrypt
                ' pass only loads profiles when the flag is blank.
                If exportProfiles Is Nothing Then exportProfiles = context.ExportProfileEntities.Where(Function(item) item.Password <> "").ToList
                ' Nothing passwords are skipped by the check inside the loop. The query has
                ' already left out passwords equal to the empty string.
                For Each _exportProfile In exportProfiles
                    If _exportProfile.Password IsNot Nothing Then
                        ' _EncryptString is applied once per profile to whatever the decrypt pass
                        ' left behind, including a blank result that the decrypt pass saved.
                        _exportProfile.Password = _EncryptString(_exportProfile.Password)
                    End If
                Next

                ' The encrypted passwords are saved before the flag is written. A failed save
                ' leaves the flag unchanged, so the pass runs again on the next seed.
                context.SaveChanges()
                ' A blank flag is added as a new option and a "false" flag is overwritten. After
                ' either, the flag reads "True" and both passes skip on later seeds.
                If String.IsNullOrWhiteSpace(exportProfileEncrypted) Then optionsDal.AddOption(New OptionCriteria With {.OptionKey = "Export_Profiles_Encrypted", .OptionValue = "True"}) Else optionsDal.SetOption(New OptionCriteria With {.OptionKey = "Export_Profiles_Encrypted", .OptionValue = "True"}, Nothing)
            End If

            ' Genders are seeded only into an empty table. A table with any rows is left
            ' untouched. "X" is added only for license control type 1.
            If Not context.MarriageGenderEntities.Any Then
                ' A new gender entity carries only the default key value, so each AddOrUpdate here
                ' adds a row. The table has just been found empty.
                Dim _gender As New MarriageGenderEntity With {.DisplayText = "Male", .ExportValue = "M"}
                context.MarriageGenderEntities.AddOrUpdate(_gender)

                _gender = New MarriageGenderEntity With {.DisplayText = "Female", .ExportValue = "F"}
                context.MarriageGenderEntities.AddOrUpdate(_gender)

                ' CInt rounds the numeric string, so "1" and "1.4" both add Non-Binary, while "2"
                ' does not. Non-numeric text never reaches CInt because IsNumeric is checked
                ' first.
                If IsNumeric(licenseControlType) AndAlso (CInt(licenseControlType) = 1) Then
                    _gender = New MarriageGenderEntity With {.DisplayText = "Non-Binary", .ExportValue = "X"}
                    context.MarriageGenderEntities.AddOrUpdate(_gender)
                End If

                ' One save writes the two or three gender rows together.
                context.SaveChanges()
            End If

            ' _Do2019352Seeding receives the same context and runs after the gender save. If it
            ' leaves changes pending, they are written by the SaveChanges after the Missouri field
            ' insert, which is the next save in this method.
            _Do2019352Seeding(context)
            ' Applies to Missouri offices on license control type 2. marriage_export_date_updated
            ' acts as a one-time flag. When it is missing or "false", license_export_date is reset
            ' to the current local time in the current culture's format. The flag is then set to
            ' True, so later runs leave the date alone.
            If IsNumeric(licenseControlType) AndAlso (CInt(licenseControlType) = 2) AndAlso officeState.Equals("MO", StringComparison.OrdinalIgnoreCase) Then
                Dim dateTimeUpdated = optionsDal.GetOptionValue(New OptionCriteria("marriage_export_date_updated"))
                ' Both a missing flag and one holding only whitespace take this branch.
                If String.IsNullOrWhiteSpace(dateTimeUpdated) Then
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "license_export_date", .OptionValue = Now.ToString}, Nothing)
                    ' The flag is added here because no row exists yet. The "false" branch below
                    ' overwrites the existing row instead.
                    optionsDal.AddOption(New OptionCriteria With {.OptionKey = "marriage_export_date_updated", .OptionValue = "True"})

                ElseIf dateTimeUpdated.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                    ' Only a blank flag or "false" resets the date. Any other value, such as
                    ' "True" or "no", leaves license_export_date alone.
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "license_export_date", .OptionValue = Now.ToString}, Nothing)
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "marriage_export_date_updated", .OptionValue = "True"}, Nothing)
                End If
                ' A missing email option is added and a blank one is filled in. Any non-blank
                ' address is kept.
                Dim exportEmailOptionExists = optionsDal.DoesOptionExist(New OptionCriteria("default_marriage_export_email"))
                ' The value is read even when the option does not exist, but it is only used when
                ' the option is present.
                Dim defaultExportEmail = optionsDal.GetOptionValue(New OptionCriteria("default_marriage_export_email"))

                If Not exportEmailOptionExists Then
                    optionsDal.AddOption(New OptionCriteria With {.OptionKey = "default_marriage_export_email", .OptionValue = "marriage.exports@state-records.example"})
                ElseIf String.IsNullOrWhiteSpace(defaultExportEmail) Then
                    ' Whitespace-only counts as blank, so a value of spaces is replaced with the
                    ' default address.
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "default_marriage_export_email", .OptionValue = "marriage.exports@state-records.example"}, Nothing)
                End If
            End If

            ' This is the same condition as the block above, checked again, so only Missouri
            ' offices on license control type 2 reach the Not Stated gender.
            If IsNumeric(licenseControlType) AndAlso (CInt(licenseControlType) = 2) AndAlso officeState.Equals("MO", StringComparison.OrdinalIgnoreCase) Then
                ' SingleOrDefault throws if two genders share the export value "&". An existing
                ' row is passed back unchanged, and a new one is saved by the SaveChanges after
                ' the Missouri field insert.
                Dim _maritalGender = (From gender In context.MarriageGenderEntities
                                     Where gender.ExportValue = "&").SingleOrDefault
                If _maritalGender Is Nothing Then
                    ' The new row has no key yet, so the AddOrUpdate below adds it.
                    _maritalGender = New MarriageGenderEntity With {.DisplayText = "Not Stated", .ExportValue = "&"}
                End If
                context.MarriageGenderEntities.AddOrUpdate(_maritalGender)
            End If

            ' This runs for every office, not only Missouri. The guard on (state, field) keeps it
            ' to one row. The VALUES list is positional, like the Wyoming inserts above.
            context.Database.ExecuteSqlCommand("IF Not EXISTS (SELECT MarriageFieldID FROM MarriageStateFields WHERE MarriageStateID = " &
                                                        CStr(MarriageStates.Missouri) &
                                                        " AND MarriageFieldID = " &
                                                        CStr(MarriageFields.Suffix) &
                                                        ") " &
                                                        "BEGIN " &
                                                        "INSERT INTO MarriageStateFields VALUES (" &
                                                        CStr(MarriageStates.Missouri) & ", " &
                                                        CStr(MarriageFields.Suffix) & ", " &
                                                        CStr(MarriageFieldTypes.CustomerInformation) & ", 'Suffix', 0, 0, 0, 0, 13); " &
                                                        "END")

            ' This save writes the Not Stated gender if one was queued, plus any changes
            ' _Do2019352Seeding left pending. The Missouri suffix row above was already written by
            ' its own command.
            context.SaveChanges()

            ' Each record element carries an option key and an include flag. An include of true
            ' ensures the key is in ExcludedOptions, and false removes it. Keys compare
            ' case-insensitively, and SingleOrDefault throws if two stored keys differ only in
            ' case.
            Dim _excludedOptions = XElement.Parse(My.Resources.OptionKeyAuditExclusions)

            ' record.@option and record.@include read the two attributes as strings, and the loop
            ' below reads them back as StringValue and BooleanValue. ToList builds the full list
            ' from the resource before any database work starts.
            Dim _stringBooleanContainers = (From record In _excludedOptions.Descendants("record")
                                            Select _container = New StringBooleanContainer(record.@option, record.@include)).ToList

            ' Records are applied in resource order. Each record is checked against the stored
            ' rows and not against the other records in the list.
            For Each item In _stringBooleanContainers
                ' SingleOrDefault queries the database, not pending adds. A key listed twice with
                ' include true therefore finds no stored row both times and is added twice in this
                ' run.
                Dim excludedOption = context.ExcludedOptionEntities.SingleOrDefault(Function(e) e.ExcludedOptionKey.ToLower = item.StringValue.ToLower)
                ' A key is added only when include is true. A missing key with include false is
                ' already in the wanted state, so nothing happens.
                If excludedOption Is Nothing AndAlso item.BooleanValue Then
                    excludedOption = New ExcludedOptionEntity With {.ExcludedOptionKey = item.StringValue}
                    context.ExcludedOptionEntities.Add(excludedOption)
                ElseIf excludedOption IsNot Nothing AndAlso Not item.BooleanValue Then
                    ' Remove marks the stored row for deletion. The adds and removals are written
                    ' by the next SaveChanges that runs in this method.
                    context.ExcludedOptionEntities.Remove(excludedOption)
                End If
            Next

            ' One-time encryption of the option values named by the EncryptedOptions enum. Keys
            ' match the enum member names case-insensitively, so renaming a member stops its
            ' option from being picked up.
            Dim exportOptionPasswordsEncodedValue = optionsDal.GetOptionValue(New OptionCriteria("option_passwords_encrypted"))
            ' Both a blank flag and "false" run the encryption. "True" or any other text skips it.
            If String.IsNullOrWhiteSpace(exportOptionPasswordsEncodedValue) OrElse exportOptionPasswordsEncodedValue.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                ' One Security object is shared by every option in this pass.
                Dim optionSecurityObject As New BrateNoSecUtil.Security
                Dim pwdEncryptdValue As String
                Dim options As New List(Of OptionEntity)
                ' GetNames returns member names, so options are found by those names and not by
                ' the members' numeric values.
                Dim keyNames As String() = [Enum].GetNames(GetType(EncryptedOptions))
                For i = 0 To keyNames.Length - 1
                    ' The name is lower-cased here and compared with the lower-cased key in SQL.
                    ' For example, a member named AbcKey matches a stored key abckey.
                    Dim keyName As String = keyNames(i).ToLower
                    ' Each name runs its own query, and AddRange materialises the results at once,
                    ' so the lambda reads keyName while it still holds this iteration's value.
                    options.AddRange(context.OptionEntities.Where(Function(x) x.OptionKey.ToLower = keyName))
                Next

                ' Two stored keys that differ only in case both match the same member, so both
                ' rows are loaded and each is encrypted.
                For Each encryptedOption In options
                    ' The value is UTF-8 encoded and Base64'd before encryption, so readers must
                    ' decrypt and then Base64-decode. For example, "abc" becomes "YWJj" before
                    ' Encrypt sees it. A Nothing OptionValue makes GetBytes throw and stops the
                    ' seed.
                    Dim optionValueBytes As Byte() = Encoding.UTF8.GetBytes(encryptedOption.OptionValue)
                    Dim base64OptionValue As String = Convert.ToBase64String(optionValueBytes)
                    ' Uses the same key string as the SSN re-encryption below.
                    pwdEncryptdValue = optionSecurityObject.Encrypt(base64OptionValue, "<SSN_ENCRYPTION_KEY>")
                    ' The change is only tracked here. It reaches the database with the
                    ' SaveChanges at the end of this block.
                    encryptedOption.OptionValue = pwdEncryptdValue
                Next
                ' A blank flag is added and a "false" flag is overwritten. Either way, the next
                ' run skips this block.
                If String.IsNullOrWhiteSpace(exportOptionPasswordsEncodedValue) Then
                    optionsDal.AddOption(New OptionCriteria With {.OptionKey = "option_passwords_encrypted", .OptionValue = "True"})
                Else
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "option_passwords_encrypted", .OptionValue = "True"}, Nothing)
                End If
                ' This save also writes the excluded-option adds and removals queued above.
                context.SaveChanges()
            End If

            ' One-time numbering of assessor numbers within each document. Rows are numbered 1..n
            ' in whatever order the query returns them, since no ordering is applied. Only rows
            ' still at 0 take their number, but every row advances the counter. For example, sorts
            ' 0, 2, 0 become 1, 2, 3, and 0, 1 become 1, 1.
            Dim assessorIsPopulated = optionsDal.GetOptionValue(New OptionCriteria("assessor_sort_populated"))
            ' As with the other flags, a blank value or "false" runs the numbering, and any other
            ' value skips it.
            If String.IsNullOrWhiteSpace(assessorIsPopulated) OrElse assessorIsPopulated.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                ' The grouping runs as one query on the context, and each item is a tracked
                ' AssessorNumberEntity, so setting Sort below marks it for the save.
                Dim assessorByNumberGrouping = From assessorNumber As AssessorNumberEntity In context.AssessorNumberEntities
                                               Group By docID = assessorNumber.DocumentId Into numberGroup = Group
                                               Select numberGroup
                For Each assessorGroup In assessorByNumberGrouping
                    ' The counter restarts at 1 for each document.
                    Dim sort As Integer = 1
                    For Each item In assessorGroup
                        If item.Sort = 0 Then
                            item.Sort = sort
                        End If
                        sort += 1
                    Next
                Next
                If String.IsNullOrWhiteSpace(assessorIsPopulated) Then
                    optionsDal.AddOption(New OptionCriteria With {.OptionKey = "assessor_sort_populated", .OptionValue = "True"})
                Else
                    optionsDal.SetOption(New OptionCriteria With {.OptionKey = "assessor_sort_populated", .OptionValue = "True"}, Nothing)
                End If
                ' Every changed Sort value is saved in one go.
                context.SaveChanges()
            End If

            ' One-time move of birth and death SSNs from the legacy key to the current key. If
            ' loading the rows throws, the flag is not written, so the step is retried on the next
            ' seed.
            Dim birthAndDeathOptionUpdateValue = optionsDal.GetOptionValue(New OptionCriteria("birth_and_death_ssn_encryption_updated"))

            ' Only a blank flag runs this step. Unlike the option flags above, a stored "false"
            ' counts as done.
            If String.IsNullOrWhiteSpace(birthAndDeathOptionUpdateValue) Then
                ' result first records whether the query loaded, and is then reused for each row's
                ' decrypt.
                Dim result As Boolean
                Dim bndEntities As List(Of BirthAndDeathEntity)
                Try
                    ' Rows whose SSN is blank are left out. If the query itself throws, result
                    ' stays False and nothing below runs.
                    bndEntities = (From entity In context.BirthAndDeathEntities Where Not entity.SSN.Trim = String.Empty).ToList
                    result = True
                Catch ex As Exception
                    result = False
                End Try

                If result Then
                    For Each bndEntity In bndEntities
                        ' A new Security object is created for every row.
                        Dim _securityObject = New BrateNoSecUtil.Security
                        ' result is reset for each row, so one failed decrypt does not stop the
                        ' rows after it from being re-encrypted.
                        result = True
                        Try
                            ' Decrypted text is stripped of NUL characters and trimmed before
                            ' re-encryption. When Decrypt throws, SSN keeps its old value and is
                            ' not re-encrypted. The flag below is still written, so that row is
                            ' not picked up again.
                            bndEntity.SSN = _securityObject.Decrypt(bndEntity.SSN, "<LEGACY_SSN_KEY>").Replace(vbNullChar, String.Empty).Trim
                        Catch ex As Exception
                            result = False
                        End Try

                        If result Then
                            ' A value that decrypts to blank is saved blank, not encrypted.
                            If Not String.IsNullOrWhiteSpace(bndEntity.SSN) Then
                                Dim securityObject = New BrateNoSecUtil.Security
                                ' For example, a legacy value that decrypts to "123-45-6789"
                                ' followed by NUL padding is stripped and trimmed to
                                ' "123-45-6789", and is then encrypted under the current key.
                                bndEntity.SSN = securityObject.Encrypt(bndEntity.SSN, "<SSN_ENCRYPTION_KEY>")
                            End If

                        End If

                    Next
                    ' One save covers all rows. If it throws, none of the rows are written, and
                    ' the flag stays blank.
                    context.SaveChanges()
                    ' The flag is written only after SaveChanges succeeds, so a failed save leaves
                    ' the step to run again.
                    optionsDal.AddOption(New OptionCriteria("birth_and_death_ssn_encryption_updated", "True"))
                End If
            End If

            ' The same one-time key change as above, for marriage party SSNs. The same rules apply
            ' to blank, failing and retried rows.
            Dim marriageOptionUpdateValue = optionsDal.GetOptionValue(New OptionCriteria("marriage_ssn_encryption_updated"))

            If String.IsNullOrWhiteSpace(marriageOptionUpdateValue) Then
                Dim result As Boolean
                Dim marriagePartyEntities As List(Of MarriagePartyEntity)
                Try
                    marriagePartyEntities = (From entity In context.MarriagePartyEntities Where Not entity.Ssn.Trim = String.Empty).ToList
                    result = True
                Catch ex As Exception
                    result = False
                End Try


                If result Then
                    For Each marriagePartEntity In marriagePartyEntities
                        Dim _securityObject = New BrateNoSecUtil.Security
                        ' result is reset for each party, so a failed decrypt affects only that
                        ' party.
                        result = True
                        Try
                            ' The legacy key, the NUL removal and the trimming are the same as in
                            ' the birth and death step, so both tables end up in the same form.
                            marriagePartEntity.Ssn = _securityObject.Decrypt(marriagePartEntity.Ssn, "<LEGACY_SSN_KEY>").Replace(vbNullChar, String.Empty).Trim
                        Catch ex As Exception
                            result = False
                        End Try


                        If result Then
                            If Not String.IsNullOrWhiteSpace(marriagePartEntity.Ssn) Then
                                Dim securityObject = New BrateNoSecUtil.Security
                                marriagePartEntity.Ssn = securityObject.Encrypt(marriagePartEntity.Ssn, "<SSN_ENCRYPTION_KEY>")
                            End If
                        End If

                    Next
                    context.SaveChanges()
                    ' AddOption is used directly because this step runs only when the stored flag
                    ' is blank.
                    optionsDal.AddOption(New OptionCriteria("marriage_ssn_encryption_updated", "True"))
                End If
            End If

            ' Removes one payment type by name. The IF EXISTS makes later runs do nothing.
            Dim sql As New StringBuilder
            ' The name is matched exactly, so a payment type spelled differently is kept.
            sql.Append("IF EXISTS(SELECT [Name] FROM PaymentTypes WHERE [Name] = 'Tyler Payments') ")
            sql.Append("BEGIN ")
            sql.Append("DELETE FROM PaymentTypes ")
            sql.Append("WHERE [Name] = 'Tyler Payments'")
            sql.Append("END ")
            ' The batch runs outside the change tracker and takes effect at once. If the database
            ' refuses the delete, ExecuteSqlCommand throws and Seed stops before the fields below
            ' are queued.
            context.Database.ExecuteSqlCommand(sql.ToString())

            ' Recording access field definitions are keyed by fixed MelriBexFieldId.
            ' AddOrUpdate copies every property onto an existing row. Any column not set here,
            ' such as IsProtectedField, SortOrder or ObjectPropertyNames, is written back with its
            ' default on each run. Rows added after the last explicit SaveChanges are saved by the
            ' migrator, which calls SaveChanges once Seed returns.
            Dim dpf40 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 40,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByAuthorizationId),
                .Table = "eRequestDocuments",
                .Column = "ERequestRequestedByAuthorizationId",
                .AlwaysShow = True,
                .IsRecordingAccessField = True
            }
            ' FieldCode comes from the matching MelriBexFields member's description, while the ID
            ' is a literal. Changing that description therefore changes the stored code on the
            ' next seed without moving the row.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf40)

            Dim dpf41 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 41,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByEmail),
                .Table = "eRequestDocuments",
                .Column = "ERequestRequestedByAuthorizationId",
                .AlwaysShow = True,
                .IsRecordingAccessField = True
            }
            ' AddOrUpdate looks up ID 41 when it is called, but the insert or update waits for a
            ' later save.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf41)

            Dim dpf42 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 42,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByPhone),
                .Table = "eRequestDocuments",
                .Column = "ERequestRequestedByAuthorizationId",
                .AlwaysShow = True,
                .IsRecordingAccessField = True
            }
            ' No MelriBexFieldId is used twice in this method, so each call targets its own row.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf42)

            Dim dpf43 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 43,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByFirstName),
                .Table = "eRequestDocuments",
                .Column = "ERequestRequestedByAuthorizationId",
                .AlwaysShow = True,
                .IsRecordingAccessField = True
            }
            ' The recording-access rows set both AlwaysShow and IsRecordingAccessField to True.
            ' The protected rows further down set both to False.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf43)

            Dim dpf44 = New MelriBexFieldEntity With {
               .MelriBexFieldId = 44,
               .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByMiddleInitial),
               .Table = "eRequestDocuments",
               .Column = "ERequestRequestedByAuthorizationId",
               .AlwaysShow = True,
               .IsRecordingAccessField = True
           }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf44)

            Dim dpf45 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 45,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ERequestRequestedByLastName),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf45)

            Dim dpf46 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 46,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByTitle),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf46)

            Dim dpf47 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 47,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByCompany),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf47)

            Dim dpf48 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 48,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByStreetAddress1),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf48)

            Dim dpf49 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 49,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByStreetAddress2),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf49)

            Dim dpf50 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 50,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByCity),
            .Table = "eRequestDocuments",
            .Column = "ERequestRequestedByAuthorizationId",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            ' Row 50 ends the run of IDs starting at 40, and the next row jumps to 60.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf50)

            Dim dpf60 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 60,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestNumberOfCopies),
            .Table = "eRequestDocuments",
            .Column = "NumberOfCopies",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            ' Row 60 is the only row in this group that reads the NumberOfCopies column.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf60)

            Dim dpf70 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 70,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedBy),
            .Table = "eRequestDocuments",
            .Column = "RequestedByName",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            ' Rows 70 to 76 read the RequestedBy columns of eRequestDocuments: name, both street
            ' lines, city, state, zip and phone.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf70)

            Dim dpf71 = New MelriBexFieldEntity With {
            .MelriBexFieldId = 71,
            .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByAddress1),
            .Table = "eRequestDocuments",
            .Column = "RequestedByStreetAddress1",
            .AlwaysShow = True,
            .IsRecordingAccessField = True
        }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf71)

            Dim dpf72 = New MelriBexFieldEntity With {
          .MelriBexFieldId = 72,
          .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByAddress2),
          .Table = "eRequestDocuments",
          .Column = "RequestedByStreetAddress2",
          .AlwaysShow = True,
          .IsRecordingAccessField = True
      }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf72)

            Dim dpf73 = New MelriBexFieldEntity With {
          .MelriBexFieldId = 73,
          .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByAddressCity),
          .Table = "eRequestDocuments",
          .Column = "RequestedByCity",
          .AlwaysShow = True,
          .IsRecordingAccessField = True
      }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf73)

            Dim dpf74 = New MelriBexFieldEntity With {
          .MelriBexFieldId = 74,
          .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByState),
          .Table = "eRequestDocuments",
          .Column = "RequestedByState",
          .AlwaysShow = True,
          .IsRecordingAccessField = True
      }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf74)

            Dim dpf75 = New MelriBexFieldEntity With {
          .MelriBexFieldId = 75,
          .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByZip),
          .Table = "eRequestDocuments",
          .Column = "RequestedByZip",
          .AlwaysShow = True,
          .IsRecordingAccessField = True
      }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf75)

            Dim dpf76 = New MelriBexFieldEntity With {
          .MelriBexFieldId = 76,
          .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.eRequestRequestedByPhoneNumber),
          .Table = "eRequestDocuments",
          .Column = "RequestedByPhone",
          .AlwaysShow = True,
          .IsRecordingAccessField = True
      }
            ' Row 76 closes the recording-access group. The next MelriBexField rows start at 500.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf76)

            ' Status rows mirror the enums by integer value. The cast back to the enum type is
            ' needed for the description lookup.
            For Each item As Integer In [Enum].GetValues(GetType(ERequestOrderStatuses))
                Dim _orderStatusEntity As New ERequestStatusEntity
                _orderStatusEntity.ERequestStatusId = item
                _orderStatusEntity.Name = EnumHelpers.GetEnumDescription(CType(item, ERequestOrderStatuses))
                ' No key selector is given, so the match is on ERequestStatusId, the enum's
                ' integer value.
                context.ERequestStatusEntities.AddOrUpdate(_orderStatusEntity)
            Next

            For Each item As Integer In [Enum].GetValues(GetType(ERequestOrderRequestStatuses))
                Dim _documentStatusEntity As New ERequestDocumentStatusEntity
                _documentStatusEntity.eRequestDocumentStatusId = item
                _documentStatusEntity.Name = EnumHelpers.GetEnumDescription(CType(item, ERequestOrderRequestStatuses))
                ' Document statuses follow the same pattern, keyed on eRequestDocumentStatusId.
                context.ERequestDocumentStatusEntities.AddOrUpdate(_documentStatusEntity)
            Next

            ' State row 51, with blank names and Code -1, is upserted by key on each run. Any
            ' edits to it are restored.
            Dim emptyStateEntity = New StateEntity With {
            .StateID = 51,
            .Name = String.Empty,
            .Abbreviation = String.Empty,
            .Entry = String.Empty,
            .Code = -1
        }
            ' This row is only queued. No SaveChanges call appears in this method after the SSN
            ' steps.
            context.StateEntities.AddOrUpdate(emptyStateEntity)

            ' The password update is skipped when _IsRunningLocal returns True.
            If Not _IsRunningLocal() Then
                ' The helper receives the same context and runs after the status and state rows
                ' are queued, so a save inside it would write them too.
                _UpdateBrateNoUserPassword(context)
            End If

            Dim sqlString = New StringBuilder
            ' Connection.Database gives the database named by the connection, and that is the
            ' database the ALTER then changes.
            Dim databaseName = context.Database.Connection.Database
            ' USE master in the same batch means the ALTER is issued from master, not from inside
            ' the database being changed.
            sqlString.AppendLine("USE master;")
            ' The name is bracket-quoted with "]" doubled, so a database named a]b is written as
            ' [a]]b]. A Nothing name gives [].
            sqlString.AppendLine(String.Format("ALTER DATABASE [{0}]", If(databaseName, String.Empty).Replace("]", "]]")))
            ' The batch is run with DoNotEnsureTransaction because SQL Server does not allow ALTER
            ' DATABASE inside a user transaction. It runs on every seed, and setting the option to
            ' OFF again changes nothing.
            sqlString.AppendLine("SET QUOTED_IDENTIFIER OFF;")
            ' Turns QUOTED_IDENTIFIER off as a database-level default for the database this
            ' context is connected to.
            context.Database.ExecuteSqlCommand(TransactionalBehavior.DoNotEnsureTransaction, sqlString.ToString)

            '1-----
            Dim dpf500 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 500,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyName),
                .Table = "Parties",
                .Column = "PartyName",
                .ObjectPropertyNames = "PartyName,Name,GrantorName,Grantor",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 1
            }
            ' In the protected field rows, Type 1 marks first-party fields and Type 2 second-party
            ' fields. DocumentTab names the tab, SortOrder sets the display order across all tabs,
            ' and ObjectPropertyNames holds comma-separated names.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf500)

            '2-----
            Dim dpf501 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 501,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyAddressLine1),
                .Table = "PartyAddresses",
                .Column = "AddressLine1",
                .ObjectPropertyNames = "AddressLine1",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 2
            }
            ' Rows 501 to 505 read PartyAddresses. Only Type tells them apart from the
            ' second-party rows that read the same columns.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf501)
            '3-----
            Dim dpf502 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 502,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyAddressLine2),
                .Table = "PartyAddresses",
                .Column = "AddressLine2",
                .ObjectPropertyNames = "AddressLine2",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 3
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf502)
            '4-----
            Dim dpf503 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 503,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyCity),
                .Table = "PartyAddresses",
                .Column = "City",
                .ObjectPropertyNames = "City",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 4
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf503)
            '5-----
            Dim dpf504 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 504,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyState),
                .Table = "PartyAddresses",
                .Column = "State",
                .ObjectPropertyNames = "State",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 5
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf504)
            '6-----
            Dim dpf505 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 505,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FirstPartyZip),
                .Table = "PartyAddresses",
                .Column = "ZipCode",
                .ObjectPropertyNames = "ZipCode",
                .Type = 1,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 6
            }
            ' ZIP is the last first-party field at 6, and the second-party name follows at 7.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf505)
            '7-----
            Dim dpf520 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 520,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyName),
                .Table = "Parties",
                .Column = "PartyName",
                .ObjectPropertyNames = "PartyName,Name,GranteeName,Grantee",
                .DocumentTab = "Main",
                .Type = 2,
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 7
            }
            ' The second-party rows mirror the first-party rows with Type 2 and IDs 20 higher, so
            ' 500 becomes 520.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf520)
            '8-----
            Dim dpf521 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 521,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyAddressLine1),
                .Table = "PartyAddresses",
                .Column = "AddressLine1",
                .ObjectPropertyNames = "AddressLine1",
                .Type = 2,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 8
            }
            ' Each second-party sort is its first-party counterpart plus 6. For example, 501 sorts
            ' at 2, so 521 sorts at 8.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf521)
            '9-----
            Dim dpf522 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 522,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyAddressLine2),
                .Table = "PartyAddresses",
                .Column = "AddressLine2",
                .ObjectPropertyNames = "AddressLine2",
                .Type = 2,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 9
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf522)
            '10-----
            Dim dpf523 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 523,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyCity),
                .Table = "PartyAddresses",
                .Column = "City",
                .ObjectPropertyNames = "City",
                .Type = 2,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 10
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf523)
            '11-----
            Dim dpf524 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 524,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyState),
                .Table = "PartyAddresses",
                .Column = "State",
                .ObjectPropertyNames = "State",
                .Type = 2,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 11
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf524)
            '12-----
            Dim dpf525 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 525,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SecondPartyZip),
                .Table = "PartyAddresses",
                .Column = "ZipCode",
                .ObjectPropertyNames = "ZipCode",
                .Type = 2,
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 12
            }
            ' The party rows end at sort 12. The instrument rows start at 15, leaving 13 and 14
            ' unused.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf525)

            '13----- (document tab Main)
            Dim dpf1100 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 1100,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.InstrumentBook),
                .Table = "DocInstruments",
                .Column = "Book",
                .ObjectPropertyNames = "Book",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 20
            }
            ' The instrument fields set no Type, so Type is written as its default. Their sort
            ' order differs from ID order: recording number sorts 15, book 20 and page 25.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf1100)
            '14-----
            Dim dpf1110 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 1110,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.InstrumentPage),
                .Table = "DocInstruments",
                .Column = "Page",
                .ObjectPropertyNames = "Page",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 25
            }
            ' Page 1110 sorts at 25, after book 1100 at 20.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf1110)
            '15-----
            Dim dpf1120 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 1120,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.InstrumentRecordingNo),
                .Table = "DocInstruments",
                .Column = "VolCert",
                .ObjectPropertyNames = "VolCert",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 15
            }
            ' The recording number reads the VolCert column and sorts first of the three at 15,
            ' although its ID is the highest.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf1120)
            '16-----
            Dim dpf807 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 807,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.FileNumber),
                .Table = "Documents",
                .Column = "FileNumber",
                .ObjectPropertyNames = "FileNumber",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 30
            }
            ' From file number on, the Main tab rows step by 5: 30, 35, 40 and 45.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf807)
            '17-----
            Dim dpf808 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 808,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.Consideration),
                .Table = "Documents",
                .Column = "Consideration",
                .ObjectPropertyNames = "Consideration",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 35
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf808)
            '18-----
            Dim dpf809 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 809,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.MortgageAmount),
                .Table = "Documents",
                .Column = "MortgageAmount",
                .ObjectPropertyNames = "MortgageAmount",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 40
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf809)
            '19-----
            Dim dpf810 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 810,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ClassName),
                .Table = "DocClasses",
                .Column = "ClassName",
                .ObjectPropertyNames = "ClassName,Name,Classes",
                .DocumentTab = "Main",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 45
            }
            ' ClassName is read from DocClasses and accepts ClassName, Name or Classes as property
            ' names. At 45 it is the last Main tab field.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf810)
            '20-----
            Dim dpf800 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 800,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToName),
                .Table = "Documents",
                .Column = "ReturnTo",
                .ObjectPropertyNames = "ReturnTo",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 50
            }
            ' The return-to fields sit on the Fees tab with the receipt fields. They sort 50 to
            ' 75, ahead of the receipt fields at 80 to 115.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf800)
            '21-----
            Dim dpf801 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 801,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToAddressLine1),
                .Table = "Documents",
                .Column = "ReturnAddressLine1",
                .ObjectPropertyNames = "ReturnAddressLine1,ReturnAddress1,ReturnToAddress1",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 55
            }
            ' Three alternative property names are listed for the first return-to address line.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf801)
            '22-----
            Dim dpf802 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 802,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToAddressLine2),
                .Table = "Documents",
                .Column = "ReturnAddressLine2",
                .ObjectPropertyNames = "ReturnAddressLine2,ReturnAddress2,,ReturnToAddress2",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 60
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf802)
            '23-----
            Dim dpf803 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 803,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToCity),
                .Table = "Documents",
                .Column = "ReturnCity",
                .ObjectPropertyNames = "ReturnCity",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 65
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf803)
            '24-----
            Dim dpf804 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 804,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToState),
                .Table = "Documents",
                .Column = "ReturnState",
                .ObjectPropertyNames = "ReturnState",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 70
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf804)
            '25-----
            Dim dpf805 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 805,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReturnToZip),
                .Table = "Documents",
                .Column = "ReturnZip",
                .ObjectPropertyNames = "ReturnZip",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 75
            }
            ' Return ZIP at 75 is the last return-to field before the receipt rows start at 80.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf805)

            '26----- (Receipts fields)
            Dim dpf700 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 700,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToName),
                .Table = "Receipts",
                .Column = "CustomerName",
                .ObjectPropertyNames = "CustomerName",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 80
            }
            ' Receipt IDs are not in display order. Email 708 sorts 85 and phone 706 sorts 90,
            ' both before address 701 at 95.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf700)
            '27-----
            Dim dpf708 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 708,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToEmail),
                .Table = "Receipts",
                .Column = "CustomerEmail",
                .ObjectPropertyNames = "CustomerEmail",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 85
            }
            ' Email 708 carries the highest receipt ID but sorts second among the receipt fields.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf708)
            '28-----
            Dim dpf706 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 706,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToPhone),
                .Table = "Receipts",
                .Column = "CustomerPhone",
                .ObjectPropertyNames = "CustomerPhone",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 90
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf706)
            '29-----
            Dim dpf701 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 701,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToAddressLine1),
                .Table = "Receipts",
                .Column = "CustomerAddressLine1",
                .ObjectPropertyNames = "CustomerAddressLine1",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 95
            }
            ' Address lines, city, state and ZIP follow in ID order, 701 to 705, at sorts 95 to
            ' 115.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf701)
            '30-----
            Dim dpf702 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 702,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToAddressLine2),
                .Table = "Receipts",
                .Column = "CustomerAddressLine2",
                .ObjectPropertyNames = "CustomerAddressLine2",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 100
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf702)
            '31-----
            Dim dpf703 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 703,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToCity),
                .Table = "Receipts",
                .Column = "CustomerCity",
                .ObjectPropertyNames = "CustomerCity",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 105
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf703)
            '32-----
            Dim dpf704 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 704,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToState),
                .Table = "Receipts",
                .Column = "CustomerState",
                .ObjectPropertyNames = "CustomerState",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 110
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf704)
            '33-----
            Dim dpf705 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 705,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.ReceiptToZip),
                .Table = "Receipts",
                .Column = "CustomerZip",
                .ObjectPropertyNames = "CustomerZip",
                .DocumentTab = "Fees",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 115
            }
            ' ZIP 705 at 115 is the last Fees tab field.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf705)
            '34----- (document tab Notes)
            Dim dpf806 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 806,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.Notes),
                .Table = "Documents",
                .Column = "Notes",
                .ObjectPropertyNames = "Notes",
                .DocumentTab = "Notes",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 120
            }
            ' Document notes sit alone on the Notes tab at 120 and read Documents.Notes. The legal
            ' notes row further down reads Legals.Notes.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf806)
            '35----- (document tab Legals)
            Dim dpf600 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 600,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.CityName),
                .Table = "Cities",
                .Column = "CityName",
                .ObjectPropertyNames = "CityName,City",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 125
            }
            ' The Legals tab begins at 125 with the city name, which is read from the Cities table
            ' rather than from Legals.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf600)
            '36-----
            Dim dpf601 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 601,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SubdivisionName),
                .Table = "Subdivisions",
                .Column = "Name",
                .ObjectPropertyNames = "Name,SubdivisionName,Subdivision",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 130
            }
            ' Subdivision reads the Name column of Subdivisions and accepts Name, SubdivisionName
            ' or Subdivision.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf601)
            '37-----
            Dim dpf603 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 603,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LotName),
                .Table = "Legals",
                .Column = "Lot",
                .ObjectPropertyNames = "Lot",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 135
            }
            ' Lot 603 sorts at 135, ahead of block 602 at 140, so ID order and display order
            ' differ here.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf603)
            '38-----
            Dim dpf602 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 602,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.BlockName),
                .Table = "Legals",
                .Column = "Block",
                .ObjectPropertyNames = "Block",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 140
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf602)
            '39-----
            Dim dpf605 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 605,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.SectionName),
                .Table = "Legals",
                .Column = "Section",
                .ObjectPropertyNames = "Sec,Section",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 145
            }
            ' Section 605 sorts at 145 and township 604 at 150, again reversing ID order. Both
            ' accept a short form, Sec and Twp.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf605)
            '40-----
            Dim dpf604 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 604,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.Township),
                .Table = "Legals",
                .Column = "Township",
                .ObjectPropertyNames = "Twp,Township",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 150
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf604)
            '41------
            Dim dpf606 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 606,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.Range),
                .Table = "Legals",
                .Column = "Range",
                .ObjectPropertyNames = "Rge,Range",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 155
            }
            ' Range accepts Rge or Range as the property name.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf606)
            '42------
            Dim dpf607 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 607,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.Legal),
                .Table = "Legals",
                .Column = "Legal",
                .ObjectPropertyNames = "Legal,Description",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 160
            }
            ' The legal text accepts Legal or Description as the property name.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf607)
            '43-----
            Dim dpf608 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 608,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalCompare),
                .Table = "Legals",
                .Column = "LegalCompare",
                .ObjectPropertyNames = "LegalCompare",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 165
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf608)
            '44-----
            Dim dpf609 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 609,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalNotes),
                .Table = "Legals",
                .Column = "Notes",
                .ObjectPropertyNames = "Notes",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 170
            }
            ' Legal notes read Legals.Notes. Table is what separates this row from document notes
            ' 806, which reads the same column name.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf609)
            '45-----
            Dim dpf610 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 610,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalCustom1),
                .Table = "Legals",
                .Column = "Custom1",
                .ObjectPropertyNames = "Custom1",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 175
            }
            ' Custom fields 610 to 612 read Custom1 to Custom3 and sort at 175, 180 and 185.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf610)
            '46-----
            Dim dpf611 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 611,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalCustom2),
                .Table = "Legals",
                .Column = "Custom2",
                .ObjectPropertyNames = "Custom2",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 180
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf611)
            '47-----
            Dim dpf612 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 612,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalCustom3),
                .Table = "Legals",
                .Column = "Custom3",
                .ObjectPropertyNames = "Custom3",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 185
            }
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf612)
            '48-----
            Dim dpf613 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 613,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalAbstractNumber),
                .Table = "Legals",
                .Column = "AbstractNumber",
                .ObjectPropertyNames = "AbstractNumber",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 190
            }
            ' Abstract number at 190 is followed by survey name at 200, a step of 10 instead of 5.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf613)

            '49-----
            Dim dpf614 = New MelriBexFieldEntity With {
                .MelriBexFieldId = 614,
                .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.LegalSurveyName),
                .Table = "Legals",
                .Column = "SurveyName",
                .ObjectPropertyNames = "SurveyName",
                .DocumentTab = "Legals",
                .AlwaysShow = False,
                .IsRecordingAccessField = False,
                .IsProtectedField = True,
                .SortOrder = 200
            }
            ' Survey name 614 is the last Legals tab field.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf614)

            '50----- (Extended Fields)
            Dim dpf1000 = New MelriBexFieldEntity With {
               .MelriBexFieldId = 1000,
               .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.AssessorNumber),
               .Table = "CustomFieldValues",
               .Column = "FieldValue",
               .ObjectPropertyNames = "Name,FieldName,ExtendedInfo",
               .DocumentTab = "Extended Fields",
               .AlwaysShow = False,
               .IsRecordingAccessField = False,
               .IsProtectedField = True,
               .SortOrder = 205
           }
            ' This row reads CustomFieldValues.FieldValue. Sort 205 places it after the last legal
            ' field at 200 and before the assessor numbers at 210.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf1000)
            '51-----
            Dim dpf900 = New MelriBexFieldEntity With {
                 .MelriBexFieldId = 900,
                 .FieldCode = EnumHelpers.GetEnumDescription(MelriBexFields.AssessorNumbers),
                 .Table = "AssessorNumbers",
                 .Column = "AssessorNumber1",
                 .ObjectPropertyNames = "Number,AssessorNumber1,AssessorNumbers,AssessorNumber",
                 .DocumentTab = "Assessors",
                 .AlwaysShow = False,
                 .IsRecordingAccessField = False,
                 .IsProtectedField = True,
                 .SortOrder = 210
             }
            ' Assessor numbers sit on the Assessors tab at 210, the highest sort order in this
            ' method, and accept four property names.
            context.MelriBexFieldEntities.AddOrUpdate(Function(entity) entity.MelriBexFieldId, dpf900)

        End Sub

    End Class
End Namespace
