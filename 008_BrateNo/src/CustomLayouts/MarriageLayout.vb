' Fills a custom-designed marriage license layout with one license's data and sends it to a
' printer. A caller first passes in a MarriageReportAdapter through Load. Load settles the design
' file path, with a path given to the constructor winning over the adapter's, and opens that
' design. Print then flattens the license into a one-row LayoutDataTable keyed by bracketed
' placeholder names, picks a printer from the adapter's report settings and calls the base Print.
' When the base raises DataBinding, the handler returns that stored table. The BlankForm flag runs
' through the row builder and empties the fields and check marks it guards.
Imports System.Globalization
Imports BrateNo.MarriageReport
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Domain.TypeDefinition
Imports BrateNo.ReportDesigner
Imports MarriageLicenseModule.Data

Namespace BrateNo.CustomLayouts
    Public Class MarriageLayout
        Inherits CustomLayoutBase
        Implements ILicenseReportForm

        ''' <summary>
        ''' Built by GetDataSource inside Print and read back by the DataBinding handler. It stays
        ''' Nothing until Print has run, so any binding before then receives Nothing.
        ''' </summary>
        Private _marriageTable As LayoutDataTable
        ''' <summary>
        ''' Design file path from the constructor. An empty value means Load keeps whatever path the
        ''' adapter already carries.
        ''' </summary>
        Private _reportPath As String = String.Empty
        ''' <summary>
        ''' Assigned only by Load(adapter). Print reads its Report without a check, so Load(adapter)
        ''' must run before Print.
        ''' </summary>
        Private _adapter As MarriageReportAdapter

        ''' <summary>
        ''' When True, GetDataSource empties the fields it guards: application date and time, clerk
        ''' name, current-date parts, primary addresses, officiant details, marriage counts and most
        ''' yes/no check marks. Fields it does not guard are still filled, such as names, birth
        ''' data, alternate addresses and the waiver, residency and contribution boxes.
        ''' </summary>
        Public Property BlankForm As Boolean

        ''' <summary>
        ''' Fixed to False. This override and the three after it return constants describing the
        ''' layout: its file extension, type name and resource folder name.
        ''' </summary>
        Public Overrides ReadOnly Property CanPrintAndPreview() As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides ReadOnly Property FileExtension As String
            Get
                Return ".license"
            End Get
        End Property

        Public Overrides ReadOnly Property LayoutTypeName As String
            Get
                Return "Marriage License"
            End Get
        End Property

        Public Overrides ReadOnly Property ResourceDirectoryName As String
            Get
                Return "Marriage"
            End Get
        End Property

        ''' <summary>
        ''' Exists to satisfy ILicenseReportForm. This layout needs a design file from an adapter,
        ''' so the license-only overload always throws and callers must use Load(adapter).
        ''' </summary>
        Public Sub Load(ByVal license As MarriageLicense) Implements ILicenseReportForm.Load
            Throw New NotImplementedException("Loading a Custom License without a MarriageReportAdapter is not valid")
        End Sub

        ''' <summary>
        ''' Stores the adapter for Print and settles the design file. A non-empty constructor path
        ''' is written into adapter.DesignFilePath, replacing its value, and a path that is still
        ''' empty is rejected before anything is opened. Example: with no constructor path and an
        ''' adapter whose path is empty, the method throws MarriageApplicationException, but
        ''' _adapter has already been assigned.
        ''' </summary>
        Public Sub Load(ByVal adapter As MarriageReportAdapter) Implements ILicenseReportForm.Load
            _adapter = adapter

            If Not String.IsNullOrEmpty(_reportPath) Then
                adapter.DesignFilePath = _reportPath
            End If

            If String.IsNullOrEmpty(adapter.DesignFilePath) Then
                Throw New MarriageApplicationException("The file selected for this report is invalid")
            End If
            ' Opening comes after the path override, so when the constructor was given a path,
            ' that path is the one opened.
            With adapter
                Open(.DesignFilePath)
            End With
        End Sub

        ''' <summary>
        ''' Interface member with no effect: the setter discards the value and the getter always
        ''' returns Nothing.
        ''' </summary>
        Public Property CriteriaSelected() As String Implements ILicenseReportForm.CriteriaSelected
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Also has no effect. Nothing converts to False for a Boolean, so reads always give False
        ''' whatever was assigned.
        ''' </summary>
        Public Property DoShading() As Boolean Implements ILicenseReportForm.DoShading
            Get
                Return Nothing
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' Runs the parameterless constructor first so size and display name are set, then keeps
        ''' the path only when it is non-empty. A null or empty path leaves _reportPath empty, and
        ''' Load then uses the adapter's own design file.
        ''' </summary>
        Public Sub New(ByVal path As String)
            Me.New()
            If Not String.IsNullOrEmpty(path) Then
                _reportPath = path
            End If
        End Sub
        ''' <summary>
        ''' Default size and display name. New(path) chains here, so both constructors share these
        ''' values.
        ''' </summary>
        Public Sub New()
            Width = 850
            Height = 1100

            DisplayName = "Marriage License"
        End Sub

        ''' <summary>
        ''' Builds the data table first so it is ready when the base Print raises DataBinding, then
        ''' resolves the printer name and prints or previews. Requires Load(adapter) to have run,
        ''' because the printer lookup reads _adapter.Report.
        ''' </summary>
        Public Overloads Sub Print(ByVal license As MarriageLicense, ByVal preview As Boolean)
            Dim printerDef As New PrinterDefinition()
            _marriageTable = GetDataSource(license)
            ' For the PrintLetterInMaps report type, the printer comes from the report's own
            ' per-workstation definition, keyed by this machine's name. Every other type looks up
            ' a workstation option whose key is mapped from the report type through
            ' PrinterOptionKeys.
            If (_adapter.Report.TypeOfReport = ReportType.PrintLetterInMaps) Then
                printerDef.SetValue(_adapter.Report.PrinterDefintionByWorkstation(modMain.GetMachineName()))
            Else
                printerDef.SetValue(AppOptions.GetOptionByWorkstation(MarriageLicenseModule.PrinterOptionKeys.Keys(_adapter.Report.TypeOfReport)))
            End If

            ' The printer name passed here comes from whichever branch above ran; the preview flag
            ' is passed through unchanged.
            MyBase.Print("MelriBex Marriage License", preview, printerDef.PrinterName)
        End Sub
        ''' <summary>
        ''' Answers the base class's DataBinding event by returning the same single-row table
        ''' whatever section name is asked for, so every section reads the same placeholders. The
        ''' table is the one Print last built.
        ''' </summary>
        Private Sub ReceiptLayoutNew_DataBinding(ByVal sectionName As String, ByRef data As LayoutDataTable) Handles MyBase.DataBinding
            data = _marriageTable
        End Sub

        Private Function LoadData(ByVal licenseID As Integer) As List(Of MarriageLicense)
            Return Nothing
        End Function

        ''' <summary>
        ''' Flattens the license into one LayoutDataRow of placeholder-to-value pairs and wraps it
        ''' in a new table. Missing values are mostly written as empty strings so the layout shows
        ''' blanks. Check boxes are key pairs where one side gets "X", unless BlankForm clears both.
        ''' Example: HasFelonyConviction True with BlankForm False gives [groom_felony_yes] "X" and
        ''' [groom_felony_no] empty; with BlankForm True, both are empty.
        ''' </summary>
        Private Function GetDataSource(ByVal license As MarriageLicense) As LayoutDataTable
            Dim returnValue As New LayoutDataTable

            'Marriage Licese info
            Dim licenseRow As New LayoutDataRow

            ' A license still carrying the "<- auto ->" placeholder number prints with an empty
            ' number; see processNumber.
            licenseRow.Add("[licensenum]", processNumber(license.Number))
            ' Empty when there is no application date, and also on a blank form. The day, month
            ' and year parts on the next lines come from the license itself and are not cleared by
            ' BlankForm.
            licenseRow.Add("[app_date]", If(license.ApplicationDate Is Nothing, "", If(Not BlankForm, license.ApplicationDate.Value.ToShortDateString(), "")))
            licenseRow.Add("[app_date_day]", license.ApplicationDay(True))
            licenseRow.Add("[app_date_day_no_suffix]", license.ApplicationDay(False))
            licenseRow.Add("[app_date_month]", license.ApplicationMonth)
            licenseRow.Add("[app_date_year]", license.ApplicationYear)
            ' "yy" keeps only the last two digits of the year. Unlike [app_date], this part is not
            ' blanked by BlankForm.
            licenseRow.Add("[app_year_short]", If(license.ApplicationDate Is Nothing, "", license.ApplicationDate.Value.ToString("yy")))
            licenseRow.Add("[app_date_time]", If(Not BlankForm, license.ApplicationTime, String.Empty))
            licenseRow.Add("[app_date_time_no_suffix]", If(Not BlankForm, license.ApplicationTimeNoAMPM, String.Empty))

            ' Each issue-date part falls back to empty when there is no issue date. The If
            ' operator evaluates only the chosen branch, so .Value is never read on a missing
            ' date.
            licenseRow.Add("[issued_date]", If(license.IssueDate Is Nothing, "", license.IssueDate.Value.ToShortDateString()))
            licenseRow.Add("[issued_month_text]", If(license.IssueDate Is Nothing, "", GetMonthText(license.IssueDate.Value)))
            licenseRow.Add("[issued_year]", If(license.IssueDate Is Nothing, "", Year(license.IssueDate.Value).ToString()))
            ' The day is passed to the Suffixed extension as an integer.
            licenseRow.Add("[issued_day]", If(license.IssueDate Is Nothing, "", license.IssueDate.Value.Day.Suffixed))
            ' The nullable application date is passed as is, so for this key the factory itself
            ' decides what a missing date yields.
            licenseRow.Add("[expiration_date]", MarriageDataFactory.GetExpirationDate(license.ApplicationDate))

            ' Each valid-date key recomputes GetValidDateForLicense from the application date and
            ' formats one part of it. All of them are empty when there is no application date.
            licenseRow.Add("[license_valid_date]", If(license.ApplicationDate Is Nothing, String.Empty, MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToShortDateString()))
            licenseRow.Add("[license_valid_month]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("MM")))
            licenseRow.Add("[license_valid_day]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("dd")))
            licenseRow.Add("[license_valid_year]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("yyyy")))
            ' The month name uses the invariant culture, so it does not depend on the machine's
            ' culture, unlike [month_now_full], which uses the current culture.
            licenseRow.Add("[license_valid_month_text]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("MMMM", CultureInfo.InvariantCulture)))
            ' The two-digit day text is parsed back to an integer before suffixing, which drops a
            ' leading zero: "07" becomes 7.
            licenseRow.Add("[license_valid_day_suffix]", If(license.ApplicationDate Is Nothing, "", CInt(MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("dd")).Suffixed))
            ' "h:mm" gives a 12-hour time with no leading zero on the hour; the AM/PM designator
            ' goes to [license_valid_ampm] on its own.
            licenseRow.Add("[license_valid_time]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("h:mm")))
            licenseRow.Add("[license_valid_ampm]", If(license.ApplicationDate Is Nothing, "", MarriageDataFactory.GetValidDateForLicense(license.ApplicationDate.Value).ToString("tt")))

            ' Expire parts are added only when the factory returns a date. With an application
            ' date but no expiration date, the three keys are not added at all. A missing
            ' application date adds them as empty strings.
            Dim expireDate As Date? = Nothing
            If license.ApplicationDate IsNot Nothing Then
                If MarriageDataFactory.GetExpirationDate(license.ApplicationDate) IsNot Nothing Then
                    ' CDate turns the factory's result into a Date before it is split into
                    ' two-digit month, two-digit day and four-digit year.
                    expireDate = CDate(MarriageDataFactory.GetExpirationDate(license.ApplicationDate))
                    licenseRow.Add("[license_expire_month]", expireDate.Value.ToString("MM"))
                    licenseRow.Add("[license_expire_day]", expireDate.Value.ToString("dd"))
                    licenseRow.Add("[license_expire_year]", expireDate.Value.ToString("yyyy"))
                End If
            Else
                licenseRow.Add("[license_expire_month]", String.Empty)
                licenseRow.Add("[license_expire_day]", String.Empty)
                licenseRow.Add("[license_expire_year]", String.Empty)
            End If


            licenseRow.Add("[marriage_date]", license.MarriageDateText)
            licenseRow.Add("[issuing_county]", license.IssuedByCounty)
            licenseRow.Add("[issued_by]", license.IssuedByName)
            ' The clerk name comes from application options rather than the license, and is
            ' emptied on a blank form.
            licenseRow.Add("[clerk_name]", If(Not BlankForm, AppOptions.GetOption("clerk_name"), String.Empty))

            licenseRow.Add("[issuedby_title]", license.IssuedByTitle)
            licenseRow.Add("[ceremony_type]", license.CeremonyType)
            licenseRow.Add("[ceremony_day]", license.CeremonyDay)
            licenseRow.Add("[ceremony_month]", license.CeremonyMonth)
            licenseRow.Add("[ceremony_year_short]", license.CeremonyYearSuffix)
            licenseRow.Add("[ceremony_year_long]", license.CeremonyYearSuffixLong)
            ' Two-digit day of the marriage date, empty when none is set.
            licenseRow.Add("[ceremony_day_short]", If(license.MarriageDate Is Nothing, String.Empty, license.MarriageDate.Value.ToString("dd")))

            Dim monthText As String

            ' Maps the ceremony month number to an English name. Any value outside 1 to 12, such
            ' as 0, gives an empty string. Example: 3 yields "March".
            Select Case license.CeremonyMonth

                Case 1
                    monthText = "January"
                Case 2
                    monthText = "February"
                Case 3
                    monthText = "March"
                Case 4
                    monthText = "April"
                Case 5
                    monthText = "May"
                Case 6
                    monthText = "June"
                Case 7
                    monthText = "July"
                Case 8
                    monthText = "August"
                Case 9
                    monthText = "September"
                Case 10
                    monthText = "October"
                Case 11
                    monthText = "November"
                Case 12
                    monthText = "December"
                Case Else
                    monthText = ""
            End Select

            licenseRow.Add("[ceremony_month_text]", monthText)

            ' Current-date keys use the clock at the moment the row is built, and all are emptied
            ' on a blank form. [year_now_short] keeps the last two digits of the year.
            licenseRow.Add("[year_now]", If(Not BlankForm, DateTime.Today.Year.ToString(), ""))
            licenseRow.Add("[year_now_short]", If(Not BlankForm, DateTime.Today.ToString("yy"), ""))
            licenseRow.Add("[time_now]", If(Not BlankForm, Date.Now.ToShortTimeString(), ""))
            licenseRow.Add("[month_now]", If(Not BlankForm, Date.Now.Month, ""))
            ' "MMMM" with no culture argument uses the current culture's month names.
            licenseRow.Add("[month_now_full]", If(Not BlankForm, Date.Now.ToString("MMMM"), ""))
            licenseRow.Add("[day_now]", If(Not BlankForm, Date.Now.Day.ToString(), ""))
            licenseRow.Add("[day_now_suffixed]", If(Not BlankForm, Date.Now.Day.ToString().Suffixed(), ""))
            ' Empty when there is no recorded date, or when its text equals the minimum DateTime
            ' value written in that month/day/year form. Otherwise it is rendered as MM/dd/yyyy.
            licenseRow.Add("[filed_date]", If(license.RecordedDate Is Nothing OrElse license.RecordedDate.ToString() = "1/1/0001 12:00:00 AM", "", license.RecordedDate.Value.ToString("MM/dd/yyyy")))
            licenseRow.Add("[filed_by]", license.RecordedByName)
            licenseRow.Add("[filed_by_title]", license.RecordedByTitle)
            ' The filed month, day and year parts check only for Nothing. They skip the
            ' minimum-date text comparison used for [filed_date].
            licenseRow.Add("[filed_month_text]", If(license.RecordedDate Is Nothing, "", license.RecordedDate.Value.ToString("MMMM")))
            licenseRow.Add("[filed_day_short]", If(license.RecordedDate Is Nothing, "", license.RecordedDate.Value.ToString("dd").Suffixed()))
            licenseRow.Add("[filed_year_short]", If(license.RecordedDate Is Nothing, "", license.RecordedDate.Value.ToString("yy")))
            licenseRow.Add("[marriage_location]", license.MarriageLocation)
            licenseRow.Add("[marriage_city]", license.CeremonyCity)
            licenseRow.Add("[marriage_county]", license.CeremonyCounty)
            licenseRow.Add("[residence_street]", license.ResidenceStreet)
            licenseRow.Add("[residence_city]", license.ResidenceCity)
            licenseRow.Add("[residence_zip]", license.ResidenceZip)
            licenseRow.Add("[residence_state]", license.ResidenceStateName)
            licenseRow.Add("[residence_state_short]", license.ResidenceStateAbbreviation)

            licenseRow.Add("[how_related]", license.HowRelated)
            ' Related-parties pair: AreApplicantsRelated picks whether the yes or the no key gets
            ' "X", and a blank form clears both.
            licenseRow.Add("[parties_related_yes]", If(Not license.AreApplicantsRelated, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[parties_related_no]", If(Not license.AreApplicantsRelated, If(Not BlankForm, "X", ""), String.Empty))

            ' The waiver and residency pairs are not guarded by BlankForm, so one key of each pair
            ' always carries "X".
            licenseRow.Add("[5_day_waiver_yes]", If(Not license.FiveDayWaiver, String.Empty, "X"))
            licenseRow.Add("[5_day_waiver_no]", If(Not license.FiveDayWaiver, "X", String.Empty))

            licenseRow.Add("[3_day_waiver_yes]", If(Not license.ThreeDayWaiver, String.Empty, "X"))
            licenseRow.Add("[3_day_waiver_no]", If(Not license.ThreeDayWaiver, "X", String.Empty))
            licenseRow.Add("[is_resident_yes]", If(Not license.IsResident, String.Empty, "X"))
            licenseRow.Add("[is_resident_no]", If(Not license.IsResident, "X", String.Empty))

            ' The ceremony type boxes match the exact strings "Religious" and "Civil"; any other
            ' value leaves both empty. [domestic_partnership] is always "X".
            licenseRow.Add("[religious_ceremony]", If(license.CeremonyType <> "Religious", String.Empty, "X"))

            licenseRow.Add("[civil_ceremony]", If(license.CeremonyType <> "Civil", String.Empty, "X"))
            licenseRow.Add("[domestic_partnership]", "X")

            ' Book and page keys are added only when a recorded document exists; otherwise they
            ' are absent from the row.
            If license.RecordedDocument IsNot Nothing Then
                licenseRow.Add("[recorded_book]", license.RecordedDocument.Book)
                licenseRow.Add("[recorded_page]", license.RecordedDocument.Page)
            End If
            licenseRow.Add("[mailto_city]", license.MailToCity)
            licenseRow.Add("[mailto_street]", license.MailToStreet)
            licenseRow.Add("[mailto_zipcode]", license.MailToZip)
            licenseRow.Add("[mailto_state]", license.MailToStateName)
            licenseRow.Add("[mailto_state_short]", license.MailToStateAbbreviation)
            licenseRow.Add("[mailto_city]", license.MailToCity)
            licenseRow.Add("[ceremony_performed_by]", license.CeremonyPerformedBy)

            ' First party, written under groom_, party_one_ and applicant_1_ keys. Its members are
            ' read without a null check, so PartyToLicense has to return a party.
            Dim groom As MarriageParty = license.PartyToLicense(MarriagePartyType.Groom)
            licenseRow.Add("[groom_first_name]", groom.FirstName)
            licenseRow.Add("[groom_middle_name]", groom.MiddleName)
            licenseRow.Add("[groom_last_name]", groom.LastName)
            licenseRow.Add("[groom_suffix]", groom.Suffix)
            licenseRow.Add("[groom_maiden]", groom.MaidenName)
            licenseRow.Add("[groom_alt_first_name]", groom.AlternateFirstName)
            licenseRow.Add("[groom_alt_middle_name]", groom.AlternateMiddleName)
            licenseRow.Add("[groom_alt_last_name]", groom.AlternateLastName)
            licenseRow.Add("[groom_prev_first_name]", groom.PreviousFirstName)
            licenseRow.Add("[groom_prev_middle_name]", groom.PreviousMiddleName)
            licenseRow.Add("[groom_prev_last_name]", groom.PreviousLastName)
            ' HandleNullableDate gives the short date text, or an empty string when there is no
            ' DOB.
            licenseRow.Add("[groom_dob]", HandleNullableDate(groom.DOB))

            ' An age of zero or less is treated as unknown and printed empty.
            licenseRow.Add("[groom_age]", If(groom.Age <= 0, String.Empty, groom.Age.ToString()))
            licenseRow.Add("[groom_race]", groom.RaceName)
            ' The birth date is split into two-digit month, two-digit day and four-digit year,
            ' each empty when there is no DOB.
            If groom.DOB IsNot Nothing Then
                licenseRow.Add("[groom_birth_month]", groom.DOB.Value.ToString("MM"))
                licenseRow.Add("[groom_birth_day]", groom.DOB.Value.ToString("dd"))
                licenseRow.Add("[groom_birth_year]", groom.DOB.Value.ToString("yyyy"))
            Else
                licenseRow.Add("[groom_birth_month]", String.Empty)
                licenseRow.Add("[groom_birth_day]", String.Empty)
                licenseRow.Add("[groom_birth_year]", String.Empty)
            End If

            licenseRow.Add("[groom_birthplace]", groom.POBName)
            licenseRow.Add("[groom_birth_citystate]", groom.BirthLocation)
            licenseRow.Add("[groom_birth_pob_and_state]", groom.PlaceOfBirthFullName)
            licenseRow.Add("[groom_birth_name]", groom.BirthName)
            ' The SSN comes from DecryptedSsn. [groom_ssn_unknown] below shows "Unknown" when it
            ' is empty.
            licenseRow.Add("[groom_ssn]", groom.DecryptedSsn)
            licenseRow.Add("[groom_education]", groom.Education)
            licenseRow.Add("[groom_college]", groom.College)

            ' The marriage count and first-marriage answer are cleared on a blank form; the
            ' suffixed count on the next line is not.
            licenseRow.Add("[groom_marriage_number]", If(Not BlankForm, groom.MarriageCount, ""))
            licenseRow.Add("[groom_first_marriage]", If(Not BlankForm, If(Not groom.IsFirstMarriage, "No", "Yes"), ""))
            licenseRow.Add("[groom_marriage_number_suffixed]", groom.MarriageCountSuffixed)

            licenseRow.Add("[groom_end_reason]", groom.EndReasonName)
            licenseRow.Add("[groom_end_date]", HandleNullableDate(groom.DateEnded))
            licenseRow.Add("[groom_free_form_end_date]", groom.ApproximateEndDate)
            licenseRow.Add("[groom_end_citystate]", groom.PreviousMarriageLocation)
            licenseRow.Add("[groom_end_court]", groom.CourtType)
            licenseRow.Add("[groom_proof_type]", groom.ProofTypeName)
            ' Prints the end date, or "Unknown" when none is recorded but the count shows an
            ' earlier marriage; see HandleEndDate.
            licenseRow.Add("[groom_end_date_unknown]", HandleEndDate(groom.DateEnded, CInt(groom.MarriageCount)))
            licenseRow.Add("[groom_ssn_unknown]", HandleNullSSN(groom.DecryptedSsn))

            ' Parents are walked in collection order: the first fills the parent_one keys and each
            ' later one the parent_two keys. For each, ParentOfParty is asked for the parent of
            ' the same type, and that parent fills the mother keys when its type is Mother, or the
            ' father keys when it is Father or Both. Any other type adds neither.
            Dim parentNumber As Integer = 1
            For Each groomParentOne As MarriagePartyParent In groom.ParentsOfParty
                If parentNumber = 1 Then
                    licenseRow.Add("[party_one_parent_one_female]", If(groomParentOne.Type <> ParentType.Mother, String.Empty, "X"))
                    licenseRow.Add("[party_one_parent_one_male]", If(groomParentOne.Type <> ParentType.Father, String.Empty, "X"))
                    licenseRow.Add("[party_one_parent_one_fullname]", groomParentOne.FullName)
                    licenseRow.Add("[party_one_parent_one_surname]", groomParentOne.MaidenName)
                    licenseRow.Add("[party_one_parent_one_location]", groomParentOne.Location)
                Else
                    licenseRow.Add("[party_one_parent_two_female]", If(groomParentOne.Type <> ParentType.Mother, String.Empty, "X"))
                    licenseRow.Add("[party_one_parent_two_male]", If(groomParentOne.Type <> ParentType.Father, String.Empty, "X"))
                    licenseRow.Add("[party_one_parent_two_fullname]", groomParentOne.FullName)
                    licenseRow.Add("[party_one_parent_two_surname]", groomParentOne.MaidenName)
                    licenseRow.Add("[party_one_parent_two_location]", groomParentOne.Location)
                End If

                ' The lookup is by type rather than using the loop variable directly, so the
                ' mother and father keys hold whatever ParentOfParty returns for that type.
                Dim groomParentTwo As MarriagePartyParent = groom.ParentOfParty(groomParentOne.Type)

                If groomParentTwo.Type = ParentType.Mother Then

                    licenseRow.Add("[groom_mothers_name]", groomParentTwo.FullName)
                    licenseRow.Add("[groom_mothers_birthplace]", groomParentTwo.POBName)
                    licenseRow.Add("[groom_mothers_maiden]", groomParentTwo.MaidenName)
                    licenseRow.Add("[groom_mothers_first]", groomParentTwo.FirstName)
                    licenseRow.Add("[groom_mothers_middle]", groomParentTwo.MiddleName)
                    licenseRow.Add("[groom_mothers_last]", groomParentTwo.LastName)
                    licenseRow.Add("[groom_mother_citystate]", groomParentTwo.Location)

                ElseIf groomParentTwo.Type = ParentType.Father Or groomParentTwo.Type = ParentType.Both Then
                    licenseRow.Add("[groom_fathers_name]", groomParentTwo.FullName)
                    licenseRow.Add("[groom_fathers_birthplace]", groomParentTwo.POBName)
                    licenseRow.Add("[groom_fathers_first]", groomParentTwo.FirstName)
                    licenseRow.Add("[groom_fathers_middle]", groomParentTwo.MiddleName)
                    licenseRow.Add("[groom_fathers_last]", groomParentTwo.LastName)
                    licenseRow.Add("[groom_father_maiden]", groomParentTwo.MaidenName)
                    licenseRow.Add("[groom_father_citystate]", groomParentTwo.Location)
                End If
                parentNumber = parentNumber + 1
            Next


            ' Primary address fields are cleared on a blank form; the alternate address below is
            ' always filled.
            licenseRow.Add("[groom_address]", If(Not BlankForm, groom.Street, ""))
            licenseRow.Add("[groom_city]", If(Not BlankForm, groom.City, ""))
            licenseRow.Add("[groom_county]", If(Not BlankForm, groom.County, ""))
            licenseRow.Add("[groom_state]", If(Not BlankForm, groom.StateName, ""))

            licenseRow.Add("[groom_state_short]", If(Not BlankForm, groom.StateAbrreviation, ""))

            licenseRow.Add("[groom_zip]", If(Not BlankForm, groom.Zip, ""))

            licenseRow.Add("[groom_alt_address]", groom.AlternateStreet)
            licenseRow.Add("[groom_alt_city]", groom.AlternateCity)
            licenseRow.Add("[groom_alt_county]", groom.AlternateCounty)
            licenseRow.Add("[groom_alt_state]", groom.AltStateName)
            licenseRow.Add("[groom_alt_state_short]", groom.AltStateAbrreviation)
            licenseRow.Add("[groom_alt_zip]", groom.AlternateZip)

            ' In-city-limits marks for the primary and alternate addresses; these are not guarded
            ' by BlankForm.
            licenseRow.Add("[groom_in_city]", If(Not groom.InCityLimits, String.Empty, "X"))
            licenseRow.Add("[groom_alt_in_city]", If(Not groom.AltInCityLimits, String.Empty, "X"))

            ' The felony pair follows the usual yes/no rule: HasFelonyConviction picks the side
            ' that gets "X", and a blank form clears both.
            licenseRow.Add("[groom_felony_yes]", If(Not groom.HasFelonyConviction, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[groom_felony_no]", If(Not groom.HasFelonyConviction, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[groom_felony_location]", groom.FelonyLocation)
            licenseRow.Add("[groom_previous_partner]", groom.PreviousPartner)

            ' The end-reason boxes compare EndReasonName to exact text. A name matching none of
            ' the four leaves all four empty.
            licenseRow.Add("[groom_single_checked]", If(groom.EndReasonName <> "Single", String.Empty, "X"))
            licenseRow.Add("[groom_widowed_checked]", If(groom.EndReasonName <> "Widowed", String.Empty, "X"))
            licenseRow.Add("[groom_divorced_checked]", If(groom.EndReasonName <> "Divorced", String.Empty, "X"))
            licenseRow.Add("[groom_domestic_partnership]", If(groom.EndReasonName <> "Domestic Partnership", String.Empty, "X"))

            ' The guardian box is marked only for an age above 0 and below 18, so an unknown age
            ' of 0 stays unchecked. Example: Age 16 gives "X"; Age 18 gives an empty string.
            Dim isGroomUnderage = String.Empty
            If groom.Age > 0 And groom.Age < 18 Then
                isGroomUnderage = "X"
            End If

            licenseRow.Add("[groom_guardian_checked]", isGroomUnderage)

            licenseRow.Add("[groom_birthplace]", groom.BirthStateName)
            ' The short birth state prefers BirthStateAbbreviation and falls back to
            ' POBAbbreviation when that is empty or whitespace.
            licenseRow.Add("[groom_birth_state_short]", If(Not String.IsNullOrWhiteSpace(groom.BirthStateAbbreviation), groom.BirthStateAbbreviation, groom.POBAbbreviation))
            licenseRow.Add("[groom_birth_city]", groom.BirthCity)
            licenseRow.Add("[groom_birth_county]", groom.BirthCounty)

            licenseRow.Add("[groom_telephone_number]", groom.TelephoneNumber)
            licenseRow.Add("[groom_email_address]", groom.EmailAddress)

            '**************for groom
            licenseRow.Add("[groom_divorced_last_30]", If(Not groom.DivorcedLast30, String.Empty, If(Not BlankForm, "X", "")))
            ' Pairs with the line above: the _false key gets "X" when the flag is False, the other
            ' key when it is True, and a blank form clears both. The pairs down to
            ' [groom_other_not_married_false] follow the same rule.
            licenseRow.Add("[groom_divorced_last_30_false]", If(Not groom.DivorcedLast30, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[groom_either_married]", If(Not groom.EitherMarried, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[groom_either_married_false]", If(Not groom.EitherMarried, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[groom_delinquent_support]", If(Not groom.DelinquentSupport, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[groom_delinquent_support_false]", If(Not groom.DelinquentSupport, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[groom_related_to_applicant]", If(Not groom.RelatedToApplicant, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[groom_related_to_applicant_false]", If(Not groom.RelatedToApplicant, If(Not BlankForm, "X", ""), String.Empty))
            licenseRow.Add("[groom_proof_age]", If(Not BlankForm, groom.ProofAge, String.Empty))
            ' Any gender other than Male, including NotSpecified, prints as "Female".
            licenseRow.Add("[groom_gender]", If(groom.MarriagePartyGender <> Gender.Male, "Female", "Male"))

            licenseRow.Add("[groom_other_not_married]", If(Not groom.OtherNotMarried, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[groom_other_not_married_false]", If(groom.OtherNotMarried, String.Empty, If(Not BlankForm, "X", "")))
            ' The voluntary contribution pair is not cleared on a blank form.
            licenseRow.Add("[groom_voluntary_contribution]", If(Not groom.VoluntaryContribution, String.Empty, "X"))

            licenseRow.Add("[groom_voluntary_contribution_false]", If(groom.VoluntaryContribution, String.Empty, "X"))
            ' Applicant 1's status boxes come from the party's Status, so the first party can be
            ' marked as groom, bride or spouse. Each box is marked only for its own status value.
            licenseRow.Add("[applicant_1_groom]", If(groom.Status <> MarriagePartyStatus.Groom, String.Empty, "X"))
            ' When a gender is set, it decides the male and female boxes. When it is NotSpecified,
            ' the separate GenderMale and GenderFemale flags are used instead, and each box
            ' follows its own flag.
            If groom.MarriagePartyGender <> Gender.NotSpecified Then
                licenseRow.Add("[applicant_1_male]", If(groom.MarriagePartyGender <> Gender.Male, String.Empty, "X"))
                licenseRow.Add("[applicant_1_female]", If(groom.MarriagePartyGender <> Gender.Female, String.Empty, "X"))
            Else
                licenseRow.Add("[applicant_1_male]", If(Not groom.GenderMale, String.Empty, "X"))
                licenseRow.Add("[applicant_1_female]", If(Not groom.GenderFemale, String.Empty, "X"))
            End If

            licenseRow.Add("[applicant_1_bride]", If(groom.Status <> MarriagePartyStatus.Bride, String.Empty, "X"))
            licenseRow.Add("[applicant_1_spouse]", If(groom.Status <> MarriagePartyStatus.Spouse, String.Empty, "X"))
            licenseRow.Add("[applicant_1_birth_name]", groom.BirthName)

            ' Second party, filled by the same rules as the first under bride_, party_two_ and
            ' applicant_2_ keys.
            Dim bride As MarriageParty = license.PartyToLicense(MarriagePartyType.Bride)

            licenseRow.Add("[bride_first_name]", bride.FirstName)
            licenseRow.Add("[bride_middle_name]", bride.MiddleName)
            licenseRow.Add("[bride_last_name]", bride.LastName)
            licenseRow.Add("[bride_maiden]", bride.MaidenName)
            licenseRow.Add("[bride_suffix]", bride.Suffix)
            licenseRow.Add("[bride_alt_first_name]", bride.AlternateFirstName)
            licenseRow.Add("[bride_alt_middle_name]", bride.AlternateMiddleName)
            licenseRow.Add("[bride_alt_last_name]", bride.AlternateLastName)
            licenseRow.Add("[bride_prev_first_name]", bride.PreviousFirstName)
            licenseRow.Add("[bride_prev_middle_name]", bride.PreviousMiddleName)
            licenseRow.Add("[bride_prev_last_name]", bride.PreviousLastName)
            licenseRow.Add("[bride_dob]", HandleNullableDate(bride.DOB))
            licenseRow.Add("[bride_age]", If(bride.Age <= 0, String.Empty, bride.Age.ToString()))

            If bride.DOB IsNot Nothing Then
                licenseRow.Add("[bride_birth_month]", bride.DOB.Value.ToString("MM"))
                licenseRow.Add("[bride_birth_day]", bride.DOB.Value.ToString("dd"))
                licenseRow.Add("[bride_birth_year]", bride.DOB.Value.ToString("yyyy"))
            Else
                licenseRow.Add("[bride_birth_month]", String.Empty)
                licenseRow.Add("[bride_birth_day]", String.Empty)
                licenseRow.Add("[bride_birth_year]", String.Empty)
            End If


            licenseRow.Add("[bride_birthplace]", bride.POBName)
            licenseRow.Add("[bride_birth_citystate]", bride.BirthLocation)
            licenseRow.Add("[bride_birth_pob_and_state]", bride.PlaceOfBirthFullName)

            licenseRow.Add("[bride_birth_name]", bride.BirthName)
            licenseRow.Add("[bride_race]", bride.RaceName)
            licenseRow.Add("[bride_ssn]", bride.DecryptedSsn)
            licenseRow.Add("[bride_education]", bride.Education)
            licenseRow.Add("[bride_college]", bride.College)
            licenseRow.Add("[bride_marriage_number]", If(Not BlankForm, bride.MarriageCount, ""))
            licenseRow.Add("[bride_first_marriage]", If(Not BlankForm, If(Not bride.IsFirstMarriage, "No", "Yes"), ""))
            licenseRow.Add("[bride_marriage_number_suffixed]", bride.MarriageCountSuffixed)
            licenseRow.Add("[bride_end_reason]", bride.EndReasonName)
            licenseRow.Add("[bride_end_date]", HandleNullableDate(bride.DateEnded))
            licenseRow.Add("[bride_free_form_end_date]", bride.ApproximateEndDate)
            licenseRow.Add("[bride_end_citystate]", bride.PreviousMarriageLocation)
            licenseRow.Add("[bride_end_court]", bride.CourtType)
            licenseRow.Add("[bride_proof_type]", bride.ProofTypeName)

            ' Same felony yes/no rule as for the first party.
            licenseRow.Add("[bride_felony_yes]", If(Not bride.HasFelonyConviction, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_felony_no]", If(Not bride.HasFelonyConviction, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[bride_ssn_unknown]", HandleNullSSN(bride.DecryptedSsn))

            ' Same end-date rule as for the first party.
            licenseRow.Add("[bride_end_date_unknown]", HandleEndDate(bride.DateEnded, CInt(bride.MarriageCount)))

            parentNumber = 1
            ' Same parent walk as for the first party. Here the father keys take the types Father
            ' or Unknown rather than Father or Both.
            For Each brideParentOne As MarriagePartyParent In bride.ParentsOfParty
                If parentNumber = 1 Then
                    licenseRow.Add("[party_two_parent_one_female]", If(brideParentOne.Type <> ParentType.Mother, String.Empty, "X"))
                    licenseRow.Add("[party_two_parent_one_male]", If(brideParentOne.Type <> ParentType.Father, String.Empty, "X"))
                    licenseRow.Add("[party_two_parent_one_fullname]", brideParentOne.FullName)
                    licenseRow.Add("[party_two_parent_one_surname]", brideParentOne.MaidenName)
                    licenseRow.Add("[party_two_parent_one_location]", brideParentOne.Location)
                Else
                    licenseRow.Add("[party_two_parent_two_female]", If(brideParentOne.Type <> ParentType.Mother, String.Empty, "X"))
                    licenseRow.Add("[party_two_parent_two_male]", If(brideParentOne.Type <> ParentType.Father, String.Empty, "X"))
                    licenseRow.Add("[party_two_parent_two_fullname]", brideParentOne.FullName)
                    licenseRow.Add("[party_two_parent_two_surname]", brideParentOne.MaidenName)
                    licenseRow.Add("[party_two_parent_two_location]", brideParentOne.Location)
                End If

                Dim brideParentTwo As MarriagePartyParent = bride.ParentOfParty(brideParentOne.Type)


                If brideParentTwo.Type = ParentType.Mother Then
                    licenseRow.Add("[bride_mothers_birthplace]", brideParentTwo.POBName)
                    licenseRow.Add("[bride_mothers_name]", brideParentTwo.FullName)
                    licenseRow.Add("[bride_mothers_maiden]", brideParentTwo.MaidenName)
                    licenseRow.Add("[bride_mothers_first]", brideParentTwo.FirstName)
                    licenseRow.Add("[bride_mothers_middle]", brideParentTwo.MiddleName)
                    licenseRow.Add("[bride_mothers_last]", brideParentTwo.LastName)
                    licenseRow.Add("[bride_mother_citystate]", brideParentTwo.Location)


                ElseIf brideParentTwo.Type = ParentType.Father Or brideParentTwo.Type = ParentType.Unknown Then

                    licenseRow.Add("[bride_fathers_name]", brideParentTwo.FullName)
                    licenseRow.Add("[bride_fathers_birthplace]", brideParentTwo.POBName)
                    licenseRow.Add("[bride_fathers_first]", brideParentTwo.FirstName)
                    licenseRow.Add("[bride_fathers_middle]", brideParentTwo.MiddleName)
                    licenseRow.Add("[bride_fathers_last]", brideParentTwo.LastName)
                    licenseRow.Add("[bride_father_maiden]", brideParentTwo.MaidenName)
                    licenseRow.Add("[bride_father_citystate]", brideParentTwo.Location)

                End If

                parentNumber = parentNumber + 1

            Next

            licenseRow.Add("[bride_address]", If(Not BlankForm, bride.Street, ""))
            licenseRow.Add("[bride_city]", If(Not BlankForm, bride.City, ""))
            licenseRow.Add("[bride_county]", If(Not BlankForm, bride.County, ""))
            licenseRow.Add("[bride_state]", If(Not BlankForm, bride.StateName, ""))
            licenseRow.Add("[bride_state_short]", If(Not BlankForm, bride.StateAbrreviation, ""))
            licenseRow.Add("[bride_zip]", If(Not BlankForm, bride.Zip, ""))

            licenseRow.Add("[bride_alt_address]", bride.AlternateStreet)
            licenseRow.Add("[bride_alt_city]", bride.AlternateCity)
            licenseRow.Add("[bride_alt_county]", bride.AlternateCounty)
            licenseRow.Add("[bride_alt_state]", bride.AltStateName)
            licenseRow.Add("[bride_alt_state_short]", bride.AltStateAbrreviation)
            licenseRow.Add("[bride_alt_zip]", bride.AlternateZip)
            licenseRow.Add("[bride_in_city]", If(Not bride.InCityLimits, String.Empty, "X"))
            licenseRow.Add("[bride_alt_in_city]", If(Not bride.AltInCityLimits, String.Empty, "X"))


            licenseRow.Add("[bride_felony_location]", bride.FelonyLocation)
            licenseRow.Add("[bride_previous_partner]", bride.PreviousPartner)

            licenseRow.Add("[bride_single_checked]", If(bride.EndReasonName <> "Single", String.Empty, "X"))
            licenseRow.Add("[bride_widowed_checked]", If(bride.EndReasonName <> "Widowed", String.Empty, "X"))
            licenseRow.Add("[bride_divorced_checked]", If(bride.EndReasonName <> "Divorced", String.Empty, "X"))
            licenseRow.Add("[bride_domestic_partnership]", If(bride.EndReasonName <> "Domestic Partnership", String.Empty, "X"))


            ' Same guardian rule as for the first party: marked only for an age above 0 and below
            ' 18.
            Dim isBrideUnderage = String.Empty
            If bride.Age > 0 And bride.Age < 18 Then
                isBrideUnderage = "X"
            End If

            licenseRow.Add("[bride_guardian_checked]", isBrideUnderage)

            licenseRow.Add("[bride_birthplace]", bride.BirthStateName)
            licenseRow.Add("[bride_birth_state_short]", If(Not String.IsNullOrWhiteSpace(bride.BirthStateAbbreviation), bride.BirthStateAbbreviation, bride.POBAbbreviation))
            licenseRow.Add("[bride_birth_city]", bride.BirthCity)
            licenseRow.Add("[bride_birth_county]", bride.BirthCounty)

            licenseRow.Add("[bride_telephone_number]", bride.TelephoneNumber)
            licenseRow.Add("[bride_email_address]", bride.EmailAddress)




            '****************************************for bride
            licenseRow.Add("[bride_divorced_last_30]", If(Not bride.DivorcedLast30, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_divorced_last_30_false]", If(Not bride.DivorcedLast30, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[bride_either_married]", If(Not bride.EitherMarried, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_either_married_false]", If(Not bride.EitherMarried, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[bride_delinquent_support]", If(Not bride.DelinquentSupport, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_delinquent_support_false]", If(Not bride.DelinquentSupport, If(Not BlankForm, "X", ""), String.Empty))

            licenseRow.Add("[bride_related_to_applicant]", If(Not bride.RelatedToApplicant, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_related_to_applicant_false]", If(Not bride.RelatedToApplicant, If(Not BlankForm, "X", ""), String.Empty))
            licenseRow.Add("[bride_proof_age]", If(Not BlankForm, bride.ProofAge, String.Empty))
            licenseRow.Add("[bride_gender]", If(bride.MarriagePartyGender <> Gender.Male, "Female", "Male"))
            licenseRow.Add("[bride_other_not_married]", If(Not bride.OtherNotMarried, String.Empty, If(Not BlankForm, "X", "")))


            licenseRow.Add("[bride_other_not_married_false]", If(bride.OtherNotMarried, String.Empty, If(Not BlankForm, "X", "")))
            licenseRow.Add("[bride_voluntary_contribution]", If(Not bride.VoluntaryContribution, String.Empty, "X"))
            licenseRow.Add("[bride_voluntary_contribution_false]", If(bride.VoluntaryContribution, String.Empty, "X"))

            ' Same gender decision as for applicant 1: an explicit gender wins, otherwise the two
            ' separate flags are used.
            If bride.MarriagePartyGender <> Gender.NotSpecified Then
                licenseRow.Add("[applicant_2_female]", If(bride.MarriagePartyGender <> Gender.Female, String.Empty, "X"))
                licenseRow.Add("[applicant_2_male]", If(bride.MarriagePartyGender <> Gender.Male, String.Empty, "X"))
            Else
                licenseRow.Add("[applicant_2_male]", If(Not bride.GenderMale, String.Empty, "X"))
                licenseRow.Add("[applicant_2_female]", If(Not bride.GenderFemale, String.Empty, "X"))
            End If


            ' Applicant 2's status boxes likewise follow the party's Status, not its position.
            licenseRow.Add("[applicant_2_bride]", If(bride.Status <> MarriagePartyStatus.Bride, String.Empty, "X"))
            licenseRow.Add("[applicant_2_groom]", If(bride.Status <> MarriagePartyStatus.Groom, String.Empty, "X"))
            licenseRow.Add("[applicant_2_spouse]", If(bride.Status <> MarriagePartyStatus.Spouse, String.Empty, "X"))
            licenseRow.Add("[applicant_2_birth_name]", bride.BirthName)

            ' Only the first two witnesses are written: witNumber steps from 1 to 2 to 3, and the
            ' loop exits when a third witness arrives. With fewer than two witnesses, the missing
            ' witness keys are not added.
            Dim witNumber As Integer = 1
            For Each witness As MarriageWitness In license.WitnessesToLicense
                If witNumber = 1 Then
                    licenseRow.Add("[witness1_name]", witness.Name)
                    witNumber = 2
                ElseIf witNumber = 2 Then
                    licenseRow.Add("[witness2_name]", witness.Name)
                    witNumber = 3
                Else
                    Exit For
                End If
            Next


            ' Officiant details are cleared on a blank form. If evaluates only the chosen branch,
            ' so on a blank form the officiant's properties are never read.
            licenseRow.Add("[officiant_name]", If(Not BlankForm, license.Officiant.Name, ""))
            licenseRow.Add("[officiant_address]", If(Not BlankForm, license.Officiant.Street, ""))
            licenseRow.Add("[officiant_city]", If(Not BlankForm, license.Officiant.City, ""))
            licenseRow.Add("[officiant_state]", If(Not BlankForm, license.Officiant.State, ""))
            licenseRow.Add("[officiant_zip]", If(Not BlankForm, license.Officiant.Zip, ""))
            licenseRow.Add("[officiant_title]", If(Not BlankForm, license.Officiant.Title, ""))
            licenseRow.Add("[officiant_county]", If(Not BlankForm, license.Officiant.County, ""))
            licenseRow.Add("[officiant_credentials_recorded]", If(Not BlankForm, license.Officiant.CredentialsRecorded, ""))
            licenseRow.Add("[officiant_phone_number]", If(Not BlankForm, license.Officiant.TelephoneNumber, ""))

            ' The return-address keys read license.Receipt only when HasReceipt is True; otherwise
            ' they are empty.
            licenseRow.Add("[return_name]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnName))
            licenseRow.Add("[return_address1]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnAddress1))
            licenseRow.Add("[return_address2]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnAddress2))
            licenseRow.Add("[return_city]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnCity))
            licenseRow.Add("[return_state]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnState))
            licenseRow.Add("[return_zip]", If(Not license.HasReceipt, String.Empty, license.Receipt.ReturnZip))


            ' Consent names use the "[first] [last]" pattern and are filled whenever the party's
            ' age is below 18, which includes an age of 0 or less. The guardian box above needs an
            ' age above 0.
            licenseRow.Add("[groom_consent_groom_name]", If(groom.Age >= 18, String.Empty, groom.FullName("[first] [last]")))
            licenseRow.Add("[groom_consent_bride_name]", If(groom.Age >= 18, String.Empty, bride.FullName("[first] [last]")))


            licenseRow.Add("[bride_consent_bride_name]", If(bride.Age >= 18, String.Empty, bride.FullName("[first] [last]")))
            licenseRow.Add("[bride_consent_groom_name]", If(bride.Age >= 18, String.Empty, groom.FullName("[first] [last]")))

            ' The returned table always holds exactly this one row.
            returnValue.Add(licenseRow)

            Return returnValue
        End Function

        ''' <summary>
        ''' Month(d) is 1 to 12, so subtracting one gives 0 to 11 and every date reaches a named
        ''' case. Example: a March date gives 3 - 1 = 2, which returns "March". The names are fixed
        ''' English text, independent of culture.
        ''' </summary>
        Private Function GetMonthText(ByVal d As Date) As String

            Select Case Month(d) - 1

                Case 0
                    Return "January"
                Case 1
                    Return "February"
                Case 2
                    Return "March"
                Case 3
                    Return "April"
                Case 4
                    Return "May"
                Case 5
                    Return "June"
                Case 6
                    Return "July"
                Case 7
                    Return "August"
                Case 8
                    Return "September"
                Case 9
                    Return "October"
                Case 10
                    Return "November"
                Case 11
                    Return "December"
                Case Else
                    Return ""

            End Select

        End Function

        ''' <summary>
        ''' Turns the "&lt;- auto -&gt;" placeholder into an empty string. Any other value is
        ''' returned unchanged.
        ''' </summary>
        Private Function processNumber(ByVal licenseNumber As String) As String
            If licenseNumber = "<- auto ->" Then
                Return String.Empty
            Else
                Return licenseNumber
            End If

        End Function

        ''' <summary>
        ''' Short date in the current culture, or an empty string for a missing date.
        ''' </summary>
        Private Function HandleNullableDate(ByVal nullable As Date?) As String
            If nullable IsNot Nothing Then
                Return nullable.Value.ToShortDateString()
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' A null or empty SSN becomes "Unknown"; any other value is returned as given.
        ''' </summary>
        Private Function HandleNullSSN(ByVal ssn As String) As String
            Return If(String.IsNullOrEmpty(ssn), "Unknown", ssn)
        End Function

        ''' <summary>
        ''' Returns "Unknown" only when there is no end date and the marriage count is above 1.
        ''' Example: no end date with count 2 gives "Unknown", with count 1 an empty string. A
        ''' recorded date always prints as a short date.
        ''' </summary>
        Private Function HandleEndDate(ByVal endDate As Date?, ByVal marriageCount As Integer) As String
            Dim date2 As String = HandleNullableDate(endDate)

            Return If(String.IsNullOrEmpty(date2) AndAlso marriageCount > 1, "Unknown", date2)

        End Function

    End Class
End Namespace
