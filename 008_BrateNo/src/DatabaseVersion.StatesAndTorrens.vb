' Builds SQL text for setting up a database: two helpers append MarriageStateFields INSERT
' statements into a StringBuilder the caller supplies, one function returns a batch of UPDATEs for
' the States table, and another returns a script that creates the Torrens tables. None of these
' methods opens a connection or runs anything; they only produce text, and the caller runs it. The
' marriage helpers share nothing but the StringBuilder, so calling them in turn for one state adds
' that state's rows in the order the calls are made. DataCommand is a small value type that
' carries one SQL script together with a description, a version number and two flags.
Namespace BrateNo
Partial Public Class DatabaseVersion

#Region "Marriage State Fields"

    ''' <summary>
    ''' Appends five address rows for one marriage state, all with MarriageFieldTypeID 3. CInt
    ''' stores the enum's integer value as MarriageStateID. SortOrder runs 50, 52, 53, 54, 55, so
    ''' County (field 62) sorts between State and Zip even though its field ID is the highest, and
    ''' 51 is left free. Calling this twice for the same state appends the same five rows twice.
    ''' </summary>
    Private Sub _GetStandardPartyAddressFieldsInsertStatements(ByVal stringBuilderInserts As System.Text.StringBuilder, ByVal marriageState As BrateNo.Common.Enums.MarriageStates)

        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 46, 3, "Street", 50))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 47, 3, "City", 52))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 48, 3, "State", 53))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 62, 3, "County", 54))
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", CInt(marriageState), 49, 3, "Zip", 55))

    End Sub

    ''' <summary>
    ''' Chooses which date rows to emit from the flags, then appends Issued By, an optional Title
    ''' and Issuing County. includeIssueAndApplicationDate is checked first and overrides
    ''' useApplicationDateForIssueDate. With (True, any) there are two rows: field 2 "Application
    ''' Date" at sort 2, required, and field 26 "Issue Date" at sort 3, not required. With (False,
    ''' True) field 2 is labelled "Date Issued". With (False, False) field 26 gets that label
    ''' instead.
    ''' </summary>
    Private Sub _GetStandardMarriageLicenseApplicationInformationInserts(ByVal stringBuilderInserts As System.Text.StringBuilder, ByVal marriageState As BrateNo.Common.Enums.MarriageStates, includeTitle As Boolean, useApplicationDateForIssueDate As Boolean, includeIssueAndApplicationDate As Boolean)
        If includeIssueAndApplicationDate Then
            ' The last two values fill RequireProcess and RequireRecord, here 1 and 1, so the
            ' application date is required for both.
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder, RequireProcess, RequireRecord) Values ({0}, {1}, {2}, '{3}', {4}, {5}, {6})",
                                             CInt(marriageState), 2, 1, "Application Date", 2, 1, 1))
            ' Written with 0, 0, so the issue date stays optional when the application date is
            ' also present.
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder, RequireProcess, RequireRecord) Values ({0}, {1}, {2}, '{3}', {4}, {5}, {6})",
                                             CInt(marriageState), 26, 1, "Issue Date", 3, 0, 0))
        ElseIf useApplicationDateForIssueDate Then
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder, RequireProcess, RequireRecord) Values ({0}, {1}, {2}, '{3}', {4}, {5}, {6})",
                                             CInt(marriageState), 2, 1, "Date Issued", 2, 1, 1))
        ElseIf Not useApplicationDateForIssueDate Then
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder, RequireProcess, RequireRecord) Values ({0}, {1}, {2}, '{3}', {4}, {5}, {6})",
                                             CInt(marriageState), 26, 1, "Date Issued", 2, 1, 1))
        End If
        ' This INSERT leaves out RequireProcess and RequireRecord, so those columns take whatever
        ' the table gives omitted columns.
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                                         CInt(marriageState), 4, 1, "Issued By", 4))

        ' When the title is left out, SortOrder jumps from 4 (Issued By) to 6 (Issuing County).
        ' The numbers are fixed, so later rows do not shift to close the gap.
        If includeTitle Then
            stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                                             CInt(marriageState), 5, 1, "Title", 5))

        End If
        stringBuilderInserts.Append(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})",
                                         CInt(marriageState), 6, 1, "Issuing County", 6))
    End Sub

#End Region

#Region "States"
    ''' <summary>
    ''' Returns one batch of UPDATE statements separated by "; ", each matching a row by its
    ''' two-letter Abbreviation. Rows whose abbreviation is not listed are left as they are, and a
    ''' listed abbreviation with no row changes nothing. Each Entry is at most seven characters, and
    ''' Code runs from 1 to 51, with DC at 9 between DE (8) and FL (10). Every statement sets
    ''' constants, so running the batch again leaves the table the same.
    ''' </summary>
    Private Function GetStateCountryUpdateStatements()
        Return "UPDATE States SET Entry = 'ALABAMA', Code = 1 Where Abbreviation = 'AL'; " _
                & "UPDATE States SET Entry = 'ALASKA', Code = 2 Where Abbreviation = 'AK'; " _
                & "UPDATE States SET Entry = 'ARIZONA', Code = 3 Where Abbreviation = 'AZ'; " _
                & "UPDATE States SET Entry = 'ARKANSA', Code = 4 Where Abbreviation = 'AR'; " _
                & "UPDATE States SET Entry = 'CALIFOR', Code = 5 Where Abbreviation = 'CA'; " _
                & "UPDATE States SET Entry = 'COLORAD', Code = 6 Where Abbreviation = 'CO'; " _
                & "UPDATE States SET Entry = 'CONNECT', Code = 7 Where Abbreviation = 'CT'; " _
                & "UPDATE States SET Entry = 'DISTRIC', Code = 9 Where Abbreviation = 'DC'; " _
                & "UPDATE States SET Entry = 'DELAWAR', Code = 8 Where Abbreviation = 'DE'; " _
                & "UPDATE States SET Entry = 'FLORIDA', Code = 10 Where Abbreviation = 'FL'; " _
                & "UPDATE States SET Entry = 'GEORGIA', Code = 11 Where Abbreviation = 'GA'; " _
                & "UPDATE States SET Entry = 'HAWAII', Code = 12 Where Abbreviation = 'HI'; " _
                & "UPDATE States SET Entry = 'IDAHO', Code = 13 Where Abbreviation = 'ID'; " _
                & "UPDATE States SET Entry = 'ILLINOI', Code = 14 Where Abbreviation = 'IL'; " _
                & "UPDATE States SET Entry = 'INDIANA', Code = 15 Where Abbreviation = 'IN'; " _
                & "UPDATE States SET Entry = 'IOWA', Code = 16 Where Abbreviation = 'IA'; " _
                & "UPDATE States SET Entry = 'KANSAS', Code = 17 Where Abbreviation = 'KS'; " _
                & "UPDATE States SET Entry = 'KENTUCK', Code = 18 Where Abbreviation = 'KY'; " _
                & "UPDATE States SET Entry = 'LOUISIA', Code = 19 Where Abbreviation = 'LA'; " _
                & "UPDATE States SET Entry = 'MAINE', Code = 20 Where Abbreviation = 'ME'; " _
                & "UPDATE States SET Entry = 'MARYLAN', Code = 21 Where Abbreviation = 'MD'; " _
                & "UPDATE States SET Entry = 'MASSACH', Code = 22 Where Abbreviation = 'MA'; " _
                & "UPDATE States SET Entry = 'MICHIGA', Code = 23 Where Abbreviation = 'MI'; " _
                & "UPDATE States SET Entry = 'MINNESO', Code = 24 Where Abbreviation = 'MN'; " _
                & "UPDATE States SET Entry = 'MISSISS', Code = 25 Where Abbreviation = 'MS'; " _
                & "UPDATE States SET Entry = 'MISSOUR', Code = 26 Where Abbreviation = 'MO'; " _
                & "UPDATE States SET Entry = 'MONTANA', Code = 27 Where Abbreviation = 'MT'; " _
                & "UPDATE States SET Entry = 'NEBRASK', Code = 28 Where Abbreviation = 'NE'; " _
                & "UPDATE States SET Entry = 'NEVADA', Code = 29 Where Abbreviation = 'NV'; " _
                & "UPDATE States SET Entry = 'NEW HAM', Code = 30 Where Abbreviation = 'NH'; " _
                & "UPDATE States SET Entry = 'NEW JER', Code = 31 Where Abbreviation = 'NJ'; " _
                & "UPDATE States SET Entry = 'NEW MEX', Code = 32 Where Abbreviation = 'NM'; " _
                & "UPDATE States SET Entry = 'NEW YOR', Code = 33 Where Abbreviation = 'NY'; " _
                & "UPDATE States SET Entry = 'N CAROL', Code = 34 Where Abbreviation = 'NC'; " _
                & "UPDATE States SET Entry = 'N DAKOT', Code = 35 Where Abbreviation = 'ND'; " _
                & "UPDATE States SET Entry = 'OHIO', Code = 36 Where Abbreviation = 'OH'; " _
                & "UPDATE States SET Entry = 'OKLAHOM', Code = 37 Where Abbreviation = 'OK'; " _
                & "UPDATE States SET Entry = 'OREGON', Code = 38 Where Abbreviation = 'OR'; " _
                & "UPDATE States SET Entry = 'PENNSYL', Code = 39 Where Abbreviation = 'PA'; " _
                & "UPDATE States SET Entry = 'RHODE I', Code = 40 Where Abbreviation = 'RI'; " _
                & "UPDATE States SET Entry = 'S CAROL', Code = 41 Where Abbreviation = 'SC'; " _
                & "UPDATE States SET Entry = 'S DAKOT', Code = 42 Where Abbreviation = 'SD'; " _
                & "UPDATE States SET Entry = 'TENNESS', Code = 43 Where Abbreviation = 'TN'; " _
                & "UPDATE States SET Entry = 'TEXAS', Code = 44 Where Abbreviation = 'TX'; " _
                & "UPDATE States SET Entry = 'UTAH', Code = 45 Where Abbreviation = 'UT'; " _
                & "UPDATE States SET Entry = 'VERMONT', Code = 46 Where Abbreviation = 'VT'; " _
                & "UPDATE States SET Entry = 'VIRGINI', Code = 47 Where Abbreviation = 'VA'; " _
                & "UPDATE States SET Entry = 'WASHING', Code = 48 Where Abbreviation = 'WA'; " _
                & "UPDATE States SET Entry = 'W VIRGI', Code = 49 Where Abbreviation = 'WV'; " _
                & "UPDATE States SET Entry = 'WISCONS', Code = 50 Where Abbreviation = 'WI'; " _
                & "UPDATE States SET Entry = 'WYOMING', Code = 51 Where Abbreviation = 'WY'; "
    End Function

#End Region

#Region "Auto Torrens"

    ''' <summary>
    ''' Returns three CREATE TABLE statements in one string for SQL Server: TorrensCertificates,
    ''' TorrensMemorials and TorrensTransfers. Each has an IDENTITY(1,1) clustered primary key.
    ''' There is no existence check, so SQL Server rejects a CREATE for any of these tables that
    ''' already exists. In TorrensCertificates, CertificateDate and Status are NOT NULL, and Status
    ''' falls back to 1 through the named default constraint when an insert omits it. In
    ''' TorrensMemorials, CertificateID and DocumentID are required ints, but no foreign keys are
    ''' declared, so the database does not check that they match rows elsewhere.
    ''' </summary>
    Private Function GetTablesForAutoTorrens() As String
        Dim sql As String
        sql = "CREATE TABLE [TorrensCertificates]( " &
                "[CertificateID] [int] IDENTITY(1,1) NOT NULL, " &
                "[DeedDocID] [int] NULL,[CertificateNumber] [varchar](50) NULL, " &
                "[CertificateDate] [datetime] NOT NULL,[CertificateType] [int] NULL, " &
                "[Owner] [varchar](250) NULL, [OwnerAddress] [varchar](150) NULL, " &
                "[OwnerCity] [varchar](50) NULL, [OwnerCounty] [varchar](50) NULL, " &
                "[OwnerState] [int] NULL, [OwnerType] [varchar](50) NULL, " &
                "[ConsiderationType] [varchar](150) NULL, [Consideration] [decimal](18, 2) NULL, " &
                "[Legal] [text] NULL, [Status] [int] NOT NULL " &
                "CONSTRAINT [DF_TorrensCertificates_Status]  DEFAULT ((1)), " &
                "[CancelledDate] [datetime] NULL, [CancelledByUser] [int] NULL, " &
                "[CancelledByCertifcateID] [int] NULL, " &
                "CONSTRAINT [PK_TorrensCertificates] " &
                "PRIMARY KEY CLUSTERED  " &
                "([CertificateID] ASC)) " &
         "CREATE TABLE [TorrensMemorials]( " &
                "[MemorialID] [int] IDENTITY(1,1) NOT NULL, " &
                "[CertificateID] [int] NOT NULL, " &
                "[DocumentID] [int] NOT NULL, " &
                "[DocumentNumber] [varchar](50) NULL, " &
                "[InstrumentType] [varchar](50) NULL, " &
                "[RecordDateTime] [datetime] NULL, " &
                "[DocumentDate] [datetime] NULL, " &
                "[Consideration] [decimal](18, 2) NULL, " &
                "[RunningFavor] [text] NULL, " &
                "[Signature] [varchar](150) NULL, " &
                "[SortOrder] [int] NULL, " &
                "CONSTRAINT [PK_TorrensMemorials] PRIMARY KEY CLUSTERED  " &
                "([MemorialID] ASC)) " &
         " CREATE TABLE [TorrensTransfers]( " &
                "[TransferID] [int] IDENTITY(1,1) NOT NULL, " &
                "[TransferFromID] [int] NULL, " &
                "[TransferToID] [int] NULL, " &
                "[TransferredFromCertificateNumber] [varchar](150) NULL, " &
                "[TransferDate] [datetime] NULL, " &
                "CONSTRAINT [PK_TorrensTransfers] " &
                "PRIMARY KEY CLUSTERED  " &
                "([TransferID] ASC)) "

        ' Only returns the script text; the caller decides when to run it and in which batch or
        ' transaction.
        Return sql

    End Function


#End Region

    ''' <summary>
    ''' Holds one SQL script with a Description, an integer Version and the NoTransaction and
    ''' isPatch flags. Because it is a Structure, assigning it or passing it ByVal copies every
    ''' field, so changing a copy leaves the original unchanged. A new instance starts with SQL and
    ''' Description as Nothing, Version as 0 and both flags False.
    ''' </summary>
    Public Structure DataCommand
        Public SQL As String
        Public Description As String
        Public Version As Integer
        Public NoTransaction As Boolean
        Public isPatch As Boolean
    End Structure

End Class
End Namespace
