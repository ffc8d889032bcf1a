' Builds two ordered lists of SQL Server update commands: numbered patch commands, and one group
' of commands that creates the title tables. GetPatchUpdates returns a Collection of DataCommand
' objects with versions 1 through 9; each one's text is passed through SQLCompat and the command
' is marked isPatch. Commands 5 and 6 depend on the license_control_type option, which is read
' once through UtilitiesService with SqlConnectionString when the list is built. GetTitlesUpdates
' returns a List in which every command has the same version and is neither passed through
' SQLCompat nor marked as a patch. In both lists, commands appear in the order they are added.
Imports BrateNo.Common

Namespace BrateNo
Partial Public Class DatabaseVersion

    ''' <summary>
    ''' Two commands share Version 1: the ReceiptItemReturnTos table and its index. Version is
    ''' therefore not unique per command, and commands that share a version are told apart only by
    ''' their position in the collection.
    ''' </summary>
    Private Function GetPatchUpdates() As Collection
        Dim oColl As New Collection
        ' Filled once from the options table and read by both the command 5 and command 6
        ' branches.
        Dim sLicense_control_type As String

        Dim oCurrentCMD As New DataCommand
        With oCurrentCMD
            .Description = "1: Create ReceiptItemReturnTos table"
            .SQL = "CREATE TABLE [dbo].[ReceiptItemReturnTos] (" &
            "[ReceiptItemReturnToID] [int] IDENTITY(1,1) Not NULL, " &
            "[ReceiptItemID] [int] Not NULL, " &
            "[Name] [varchar](50) Not NULL, " &
            "[Address1] [varchar](50) NULL, " &
            "[Address2] [varchar](50) NULL, " &
            "[City] [varchar](50) NULL, " &
            "[State] [varchar](2) NULL, " &
            "[Zip] [varchar](10) NULL, " &
            "CONSTRAINT [PK_ReceiptItemReturnTos] PRIMARY KEY CLUSTERED (" &
            "[ReceiptItemReturnToID] ASC" &
            "))"
            ' SQLCompat gets the fully built text, and its result replaces .SQL. Every patch
            ' command repeats this step before it is added.
            .SQL = SQLCompat(.SQL)
            .Version = 1
            .isPatch = True
            oColl.Add(oCurrentCMD)
        End With

        ' The index is on ReceiptItemReturnTos, so this command must stay after the table's CREATE
        ' TABLE. If the two are swapped, the index is built on a table that does not exist yet.
        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create ReceiptItem index For ReceiptItemReturnTos"
            .SQL = "CREATE NONCLUSTERED INDEX [IDX_ReceiptItemReturnTos_ReceiptItems] " &
            "On [dbo].[ReceiptItemReturnTos] ([ReceiptItemID] ASC)" &
            "With (" &
            "PAD_INDEX  = OFF, " &
            "STATISTICS_NORECOMPUTE  = OFF, " &
            "SORT_IN_TEMPDB = OFF, " &
            "IGNORE_DUP_KEY = OFF, " &
            "DROP_EXISTING = OFF, " &
            "ONLINE = OFF, " &
            "ALLOW_ROW_LOCKS  = On, " &
            "ALLOW_PAGE_LOCKS  = On" &
            ") " &
            "On [PRIMARY]"
            .SQL = SQLCompat(.SQL)
            .Version = 1
            .isPatch = True
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            ' The machine name is written into the SQL as a literal, so each single quote in it is
            ' doubled first; for example, A'B becomes A''B and the string literal still closes in
            ' the right place.
            .Description = "2: Fix missing ReleasedBy In Documents table"
            ' The text holds two statements. The first logs one EventLog row for each document
            ' whose ReleasedBy is empty and which is the target of a RelatedDocs row with
            ' FullRelease and Released both 1. The second sets ReleasedBy from the same selection.
            ' The INSERT must run first, because both statements filter on ReleasedBy = '' and the
            ' UPDATE empties that set. ROW_NUMBER, partitioned by the released DocID, keeps one
            ' releasing document per released one. For example, if documents A and B both release
            ' C, only the RowNumber 1 row is kept, so C gets one log row and one ReleasedBy value.
            .SQL = "INSERT INTO dbo.EventLog (Title, UserId, EventDateTime, Details, ItemType, ItemID, Workstation) " &
            "(" &
            "Select " &
            "'Document Modified' as Title, " &
            "1 as UserId, GetDate() as EventDateTime, " &
            "'ReleasedBy value set to ' + ReleasingDocNumber + ' by patch database update.' as Details, " &
            "2 as ItemType, ReleasedDocID AS ItemId, " &
            "'" & Replace(GetMachineName(), "'", "''") & "' as Workstation " &
            "FROM " &
            "(" &
                "SELECT " &
                "Documents.DocNumber AS ReleasingDocNumber, " &
                "Documents_1.DocNumber AS ReleasedDocNumber, Documents_1.DocID as ReleasedDocID, " &
                "RelatedDocs.FullRelease, RelatedDocs.Released, Documents_1.ReleasedBy, " &
                "ROW_NUMBER() OVER (PARTITION BY Documents_1.DocID ORDER BY Documents_1.DocID) as RowNumber " &
                "FROM Documents " &
                "INNER JOIN RelatedDocs ON Documents.DocID = RelatedDocs.DocID " &
                "INNER JOIN Documents AS Documents_1 ON RelatedDocs.RelatedDocID = Documents_1.DocID " &
                "WHERE (RelatedDocs.FullRelease = 1) AND (RelatedDocs.Released = 1) AND (Documents_1.ReleasedBy = '')" &
            ") AS A " &
            "WHERE a.RowNumber = 1" &
            ");" &
            "UPDATE D1 SET D1.ReleasedBy = QueryB.ReleasingDocNumber " &
            "FROM Documents D1 " &
            "INNER JOIN " &
            "(" &
                "SELECT * " &
                "FROM " &
                "(" &
                    "SELECT Documents.DocNumber AS ReleasingDocNumber, " &
                    "Documents_1.DocID AS ReleasedDocID, " &
                    "ROW_NUMBER() OVER (PARTITION BY Documents_1.DocID ORDER BY Documents_1.DocID) as RowNumber " &
                    "FROM Documents " &
                    "INNER JOIN RelatedDocs On Documents.DocID = RelatedDocs.DocID " &
                    "INNER JOIN Documents As Documents_1 On RelatedDocs.RelatedDocID = Documents_1.DocID " &
                    "WHERE RelatedDocs.FullRelease = 1 And RelatedDocs.Released = 1 And Documents_1.ReleasedBy = ''" &
                ") As QueryA " &
            "WHERE QueryA.RowNumber = 1" &
            ") As QueryB ON D1.DocID = QueryB.ReleasedDocID"
            .SQL = SQLCompat(.SQL)
            .Version = 2
            .isPatch = True
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "3: Allow up to 7 characters in block field"
            ' Both block columns are widened in a single command and stay nullable.
            .SQL = "ALTER TABLE dbo.Legals ALTER COLUMN [block] Varchar(7) NULL; " &
                "ALTER TABLE dbo.SubdivisionUnits ALTER COLUMN [block] Varchar(7) NULL; "
            .SQL = SQLCompat(.SQL)
            .Version = 3
            .isPatch = True
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "4: Add CreatedBy to TitleLiens"
            .SQL = "ALTER TABLE TitleLiens ADD CreatedBy INT NULL"
            .SQL = SQLCompat(.SQL)
            .Version = 4
            .isPatch = True
            oColl.Add(oCurrentCMD)
        End With

        ' Both flags start False. They stay False when the option value is not numeric, and in
        ' that case commands 5 and 6 carry empty SQL.
        Dim bIsLS As Boolean, bIsEDEN As Boolean
        Dim utils As New Services.UtilitiesService(SqlConnectionString)
        ' The option is read while the list is built, not when the commands later run.
        sLicense_control_type = utils.GetOption(New BrateNo.Common.Criteria.OptionCriteria("license_control_type"))
        If IsNumeric(sLicense_control_type) Then
            ' Option value "6" sets bIsEDEN to True. Value "1" leaves it False, and so does "abc",
            ' because the IsNumeric check is never passed.
            bIsEDEN = CInt(sLicense_control_type) = 6
        End If
        Dim oCmd5 As New DataCommand
        With oCmd5
            .Description = "5: Update license_daysuntil_valid option if necessary"
            ' When bIsEDEN is False the SQL is String.Empty, but the command is still added, so
            ' Version 5 is present in the collection either way.
            .SQL = If(bIsEDEN,
                     "UPDATE [dbo].[Options] SET OptionValue = 0 WHERE OptionKey = 'license_daysuntil_valid'",
                     String.Empty)
            .SQL = SQLCompat(.SQL)
            .Version = 5
            .isPatch = True
            oColl.Add(oCmd5)
        End With

        If IsNumeric(sLicense_control_type) Then
            ' The same option value is checked again: only value 1 sets bIsLS, which decides
            ' whether command 6 carries an INSERT or empty text.
            bIsLS = CInt(sLicense_control_type) = 1
        End If
        Dim oCmd6 As New DataCommand
        With oCmd6
            .Description = "6: Add Civil Union to Marriage End Reasons if necessary"
            .SQL = If(bIsLS,
                     "INSERT INTO [dbo].[MarriageEndReasons] ([Reason],[Active]) VALUES ('Civil Union', 1)",
                     String.Empty)
            .SQL = SQLCompat(.SQL)
            .Version = 6
            .isPatch = True
            oColl.Add(oCmd6)
        End With

        Dim oCmd7 As New DataCommand
        With oCmd7
            .Description = "7: Set NULL BookTypes.AutoBookEnabled to false"
            ' The order of the three statements matters. NULLs are set to 0 first, because ALTER
            ' COLUMN to NOT NULL fails while any NULL remains. The default constraint is added
            ' last, so that new rows get 0.
            .SQL = "UPDATE [dbo].[BookTypes] SET [AutoBookEnabled] = 0 WHERE [AutoBookEnabled] IS NULL; " &
                   "ALTER TABLE [dbo].[BookTypes] ALTER COLUMN [AutoBookEnabled] Bit NOT NULL; " &
                   "ALTER TABLE [dbo].[BookTypes] ADD CONSTRAINT DF_AutoBookEnabled DEFAULT 0 FOR [AutoBookEnabled];"
            .SQL = SQLCompat(.SQL)
            .Version = 7
            .isPatch = True
            oColl.Add(oCmd7)
        End With

        Dim oCmd8 As New DataCommand
        With oCmd8
            .Description = "8: Auto populate AccountGroups if 12 Accounts or less"
            ' The whole block runs only if AccountGroups is empty and there are at most 12 cash
            ' accounts. With 12 cash accounts, 12 groups are created; with 13, nothing changes.
            ' Each group takes the trimmed name as Description, its first 10 characters as
            ' ReportName, and SortOrder (or AccountID when SortOrder is NULL) as Sort. Accounts
            ' are then linked to groups by matching the trimmed name to Description. The
            ' AccountType.Cash value is written into the text as an integer.
            .SQL = "IF (SELECT COUNT(1) FROM AccountGroups) = 0 AND " &
                   "(SELECT COUNT(1) FROM Accounts WHERE AccountType = " & CInt(AccountType.Cash) & ") <= 12 " &
                   "BEGIN INSERT INTO [dbo].[AccountGroups] " &
                        "(ReportName, Description, Sort) SELECT " &
                        "LEFT(LTRIM(RTRIM(Name)), 10), LTRIM(RTRIM(Name)), COALESCE(SortOrder, AccountID)  " &
                         "FROM Accounts WHERE AccountType = " & CInt(AccountType.Cash) & "; " &
                         "UPDATE Accounts SET GroupID = AG.ID FROM Accounts A INNER JOIN " &
                         "AccountGroups AG ON AG.Description = LTRIM(RTRIM(A.Name)) WHERE A.AccountType = " & CInt(AccountType.Cash) & "; END"
            .SQL = SQLCompat(.SQL)
            .Version = 8
            .isPatch = True
            oColl.Add(oCmd8)
        End With

        Dim oCmd9 As New DataCommand
        With oCmd9
            .Description = "9: Allow 200 characters for BookVaultImages FileName"
            ' The column is widened to 200 characters and stays NOT NULL.
            .SQL = "ALTER TABLE BookVaultImages ALTER COLUMN FileName VARCHAR(200) NOT NULL"
            .SQL = SQLCompat(.SQL)
            .Version = 9
            .isPatch = True
            oColl.Add(oCmd9)
        End With

        Return oColl
    End Function

#Region "Titles"
    ''' <summary>
    ''' Every command here gets the same Version and skips SQLCompat and isPatch. They are returned
    ''' as a List, unlike the Collection from GetPatchUpdates.
    ''' </summary>
    Private Function GetTitlesUpdates() As List(Of DataCommand)
        Dim oColl As New List(Of DataCommand)
        Dim i As Integer

        ' i is assigned only here, so all nine title commands carry Version 266.
        i = 266

        Dim oCurrentCMD As New DataCommand
        With oCurrentCMD
            .Description = "Create Titles table"
            ' The main title record. Body, Model, Make1 and Make2 are varchar(5), the same length
            ' as the Code columns of the matching lookup tables created below. OdometerFlag is
            ' varchar(2), which matches TitleOdometerFlags.Code.
            .SQL = "CREATE TABLE [Titles] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Number] [varchar](20) NULL, " &
"[TypeCode] [char](1) NULL, " &
"[IssueDate] [datetime] NULL, " &
"[Color1] [varchar](3) NULL, " &
"[Color2] [varchar](3) NULL, " &
"[Make1] [varchar](5) NULL, " &
"[Make2] [varchar](5) NULL, " &
"[Year] [int] NULL, " &
"[Body] [varchar](5) NULL, " &
"[Model] [varchar](5) NULL, " &
"[VIN] [varchar](20) NULL, " &
"[IsNew] [bit] NULL, " &
"[FactoryPrice] [money] NULL, " &
"[PurchaseDate] [datetime] NULL, " &
"[State] [varchar](2) NULL, " &
"[Country] [varchar](8) NULL, " &
"[OwnerName] [varchar](40) NULL, " &
"[OwnerName2] [varchar](40) NULL, " &
"[OwnerAddress1] [varchar](40) NULL, " &
"[OwnerAddress2] [varchar](40) NULL, " &
"[OwnerCity] [varchar](20) NULL, " &
"[OwnerState] [varchar](2) NULL, " &
"[OwnerZip] [varchar](10) NULL, " &
"[SellerName] [varchar](40) NULL, " &
"[SellerAddress1] [varchar](40) NULL, " &
"[SellerAddress2] [varchar](40) NULL, " &
"[SellerCity] [varchar](20) NULL, " &
"[SellerState] [varchar](2) NULL, " &
"[SellerZip] [varchar](10) NULL, " &
"[PriorTitleNumber] [varchar](20) NULL, " &
"[OdometerRead] [int] NULL, " &
"[OdometerFlag] [varchar](2) NULL, " &
"[DamageDisclose] [bit] NULL, " &
"[SalesTaxNumber] [varchar](10) NULL, " &
"[Fee] [money] NULL, " &
"[Branded] [varchar](30) NULL, " &
"[VinInspect] [bit] NULL, " &
"[JTWROS] [bit] NULL, " &
"[Notes1] [varchar](35) NULL, " &
"[Notes2] [varchar](35) NULL, " &
"[Notes3] [varchar](35) NULL, " &
"[Released] [bit] NULL, " &
"[ReleasedDateTime] [datetime] NULL, " &
"[Weight] [int] NULL, " &
"[Cancelled] [bit] NULL, " &
"[CancelledDateTime] [datetime] NULL, " &
"[CancelledDescription] [varchar](30) NULL, " &
"[EnteredDateTime] [datetime] NULL, " &
"[Paid] [bit] NULL, " &
"[PaidDateTime] [datetime] NULL, " &
"[PaidBy] [int] NULL, " &
"[RefundFlag] [varchar](12) NULL, " &
"[ReceiptID] [int] NULL, " &
"[DuplicateNumber] [varchar](20) NULL, " &
"[InLieuOfNumber] [varchar](20) NULL, " &
"[Trust1] [varchar](30) NULL, " &
"[Trust2] [varchar](30) NULL, " &
"[Trust3] [varchar](30) NULL, " &
"[Trust4] [varchar](30) NULL, " &
"[BrandAlpha] [varchar](1) NULL, " &
"[BrandCode] [int] NULL, " &
"[Comments1] [varchar](30) NULL, " &
"[Comments2] [varchar](30) NULL, " &
"[Comments3] [varchar](30) NULL, " &
"[GUIComments] [varchar](max) NULL, " &
"[DocID] [int] NULL, " &
"[ReturnToName] [varchar](40) NULL, " &
"[ReturnToAddress1] [varchar](40) NULL, " &
"[ReturnToAddress2] [varchar](40) NULL, " &
"[ReturnToAddress3] [varchar](40) NULL, " &
"[ReturnToCity] [varchar](30) NULL, " &
"[ReturnToState] [varchar](2) NULL, " &
"[ReturnToZip] [varchar](10) NULL, " &
"[ReturnToPhone] [varchar](22) NULL, " &
"[ReturnedByMail] [bit] NULL, " &
"[ReturnedInPerson] [bit] NULL, " &
"[VesselType] [varchar](1) NULL, " &
"[HullType] [varchar](1) NULL, " &
"[PropType] [varchar](1) NULL, " &
"[EngineType] [varchar](1) NULL, " &
"[PhoneNumber] [varchar](22) NULL, " &
"CONSTRAINT [PK_Titles] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            ' Version i is 266, the value shared by every command in this list.
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleLiens table"
            ' TitleID ties each lien to a Titles row, but no foreign key is declared, so the
            ' database does not check that link. Patch command 4 adds CreatedBy to this table, so
            ' it relies on this table already existing.
            .SQL = "CREATE TABLE [TitleLiens] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[TitleID] [int] Not NULL, " &
"[Number] [varchar](40) NULL, " &
"[Line1] [varchar](40) NULL, " &
"[Line2] [varchar](40) NULL, " &
"[Line3] [varchar](40) NULL, " &
"[Line4] [varchar](40) NULL, " &
"[Released] [bit] NULL, " &
"[ReleaseDateTime] [datetime] NULL, " &
"[Notes] [varchar](80) NULL, " &
"[DocID] [int] NULL, " &
"CONSTRAINT [PK_TitleLiens] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleBodyTypes table"
            ' Body-type lookup with Code, Name and Active flag, plus UseVINCheck, which the other
            ' lookups do not have.
            .SQL = "CREATE TABLE [TitleBodyTypes] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Code] [varchar](5) NULL, " &
"[Name] [varchar](30) NULL, " &
"[Active] [bit] NULL, " &
"[UseVINCheck] [bit] NULL, " &
"CONSTRAINT [PK_TitleBodyTypes] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleBrands table"
            ' The Alpha and Code pair has the same types as Titles.BrandAlpha (varchar(1)) and
            ' Titles.BrandCode (int).
            .SQL = "CREATE TABLE [TitleBrands] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Alpha] [varchar](1) NULL, " &
"[Code] [int] NULL, " &
"[Name] [varchar](30) NULL, " &
"[Active] [bit] NULL, " &
"CONSTRAINT [PK_TitleBrands] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS= ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleColors table"
            ' Color lookup. Its Code is varchar(5), while Titles.Color1 and Color2 hold only 3
            ' characters.
            .SQL = "CREATE TABLE [TitleColors] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Code] [varchar](5) NULL, " &
"[Name] [varchar](30) NULL, " &
"[Active] [bit] NULL, " &
"CONSTRAINT [PK_TitleColors] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX= OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS= ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleMakes table"
            .SQL = "CREATE TABLE [TitleMakes] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Code] [varchar](5) NULL, " &
"[Name] [varchar](30) NULL, " &
"[Active] [bit] NULL, " &
"CONSTRAINT [PK_TitleMakes] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleModels table"
            ' Model lookup. Name allows 40 characters here, against 30 in the other lookups.
            .SQL = "CREATE TABLE [TitleModels] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Code] [varchar](5) NULL, " &
"[Name] [varchar](40) NULL, " &
"[Active] [bit] NULL, " &
"CONSTRAINT [PK_TitleModels] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX= OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Create TitleOdometerFlags table"
            ' Code is varchar(2), the same size as Titles.OdometerFlag.
            .SQL = "CREATE TABLE [TitleOdometerFlags] (" &
"[ID] [int] IDENTITY(1,1) Not NULL, " &
"[Code] [varchar](2) NULL, " &
"[Name] [varchar](30) NULL, " &
"[Active] [bit] NULL, " &
"CONSTRAINT [PK_TitleOdometerFlags] PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY];"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        oCurrentCMD = New DataCommand
        With oCurrentCMD
            .Description = "Add Auto Index Flag on Documents"
            ' The new column is a nullable bit, so existing Documents rows get NULL rather than 0.
            .SQL = "ALTER TABLE Documents ADD AutoIndexed BIT NULL;"
            .Version = i
            oColl.Add(oCurrentCMD)
        End With

        ' The list is returned in the order built, with the Titles table first and the Documents
        ' change last.
        Return oColl
    End Function
#End Region
End Class
End Namespace
