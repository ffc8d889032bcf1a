Namespace BrateNo


Public Class eRecordingDatabaseUpdate

    ''' <summary>
    ''' Each part is a semicolon-terminated statement and the parts run in this order. This script
    ''' can run only once, because each CREATE TABLE fails if the table already exists.
    ''' </summary>
    Public Function GetSQLInstallScripts() As String

        ' The parts are concatenated into one string for the caller to send to SQL Server as a
        ' single batch. Each part gets a line break after it, so the part from checkoutTable,
        ' which has no closing semicolon, is still separated from the ALTER statements that follow
        ' it.
        Dim sb As New Text.StringBuilder()

        ' None of the CREATE TABLE parts declares a foreign key, so their order relative to one
        ' another does not matter. For example, ePackageRejections can be created before
        ' eRejectionReasons.
        sb.AppendLine(ePackageDocumentsTable())
        sb.AppendLine(ePackageTable())
        sb.AppendLine(ePackageHistoryTable())
        sb.AppendLine(ePackageRejectionsTable())
        sb.AppendLine(eRejectionReasonsTable())
        sb.AppendLine(ePackageStatusTable())
        sb.AppendLine(ePackageXMLTable())
        sb.AppendLine(checkoutTable())
        ' The ALTER statements run last and change eVendors and Receipts, which this script does
        ' not create. Those tables must already exist.
        sb.AppendLine(alterTables())

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' No unique constraint covers ePackageID and DocumentSequence together. A package with three
    ''' documents would normally have rows with sequence 1, 2 and 3, but a repeated sequence number
    ''' is still accepted.
    ''' </summary>
    Private Function ePackageDocumentsTable() As String
        ' ePackageID and DocID have no foreign key here. DocumentSequence orders the documents
        ' within one package.
        Dim result As String = "CREATE TABLE [dbo].[ePackageDocuments]( " & _
 " [ePackageDocumentID] [int] IDENTITY(1,1) NOT NULL, " & _
 " [ePackageID] [int] NOT NULL, " & _
 " [DocID] [int] NOT NULL, " & _
 "[DocumentSequence] [int] NOT NULL, " & _
 "CONSTRAINT [PK_ePackageDocuments] PRIMARY KEY CLUSTERED  " & _
 "([ePackageDocumentID] ASC)  " & _
 "WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
 ") ON [PRIMARY]; "

        Return result
    End Function

    Private Function ePackageTable() As String
        ' eVendorID and StatusID are plain int columns with no constraint. Values that match no
        ' eVendors or ePackageStatus row are stored without error. PackageNumber is the only text
        ' column that requires a value. Its CI_AS collation makes comparisons ignore case, so
        ' 'ab1' equals 'AB1'.
        Dim result As String = "CREATE TABLE [dbo].[ePackage](" & _
" [ePackageID] [int] IDENTITY(1,1) NOT NULL," & _
" [eVendorID] [int] NOT NULL," & _
" [StatusID] [int] NOT NULL," & _
" [PackageNumber] [varchar](150) COLLATE SQL_Latin1_General_CP1_CI_AS NOT NULL," & _
" [SubmitterName] [varchar](50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [ContactName] [varchar](50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [ContactType] [varchar](25) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [ContactValue] [varchar](50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [DocumentCount] [int] NULL," & _
" [DateTimeReceived] [datetime] NULL," & _
" [XMLRelativePath] [varchar](250) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [XMLFileName] [varchar](150) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" CONSTRAINT [PK_ePackage] PRIMARY KEY CLUSTERED  " & _
"( [ePackageID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY]; "

        Return result
    End Function

    ''' <summary>
    ''' UserID is required, but DateTime is nullable and has no default. Each insert must supply the
    ''' time itself, or the row is stored without one.
    ''' </summary>
    Private Function ePackageHistoryTable() As String
        ' The text column is stored on the filegroup named by TEXTIMAGE_ON.
        Return "CREATE TABLE [dbo].[ePackageHistory](" & _
  " [ID] [int] IDENTITY(1,1) NOT NULL," & _
  " [StatusID] [int] NOT NULL," & _
  " [ePackageID] [int] NOT NULL," & _
  " [DateTime] [datetime] NULL," & _
  " [UserID] [int] NOT NULL," & _
  " [Title] [varchar](255) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
  " [Details] [text] COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
  " [Workstation] [varchar](50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
 " CONSTRAINT [PK_ePackageHistory] PRIMARY KEY CLUSTERED  " & _
"( [ID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]; "
    End Function

    ''' <summary>
    ''' eRejectionReasonID and ePackageID carry no constraint linking them to eRejectionReasons or
    ''' ePackage.
    ''' </summary>
    Private Function ePackageRejectionsTable() As String
        ' DocumentSequence is nullable, so a rejection can apply to the whole package rather than
        ' one document.
        Return "CREATE TABLE [dbo].[ePackageRejections](" & _
 " [ID] [int] IDENTITY(1,1) NOT NULL," & _
 " [ePackageID] [int] NOT NULL," & _
 " [DocumentSequence] [int] NULL," & _
 " [eRejectionReasonID] [int] NOT NULL," & _
 " [eRejectionText] [varchar](150) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
 " CONSTRAINT [PK_ePackageRejections] PRIMARY KEY CLUSTERED  " & _
"( [ID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY]; "
    End Function

    ''' <summary>
    ''' Each INSERT lists StatusID explicitly, which SQL Server requires while IDENTITY_INSERT is
    ''' ON. Switching it OFF at the end makes later inserts take generated IDs again.
    ''' </summary>
    Private Function ePackageStatusTable() As String
        ' IDENTITY_INSERT lets fixed StatusIDs be written. No row with StatusID 3 is created, and
        ' after this the next identity value generated is 6.
        Return "CREATE TABLE [dbo].[ePackageStatus]( " & _
 "[StatusID] [int] IDENTITY(1,1) NOT NULL, " & _
 "[Status] [varchar](150) COLLATE SQL_Latin1_General_CP1_CI_AS NULL, " & _
 "CONSTRAINT [PK__ePackageStatus__2CF2ADDF] PRIMARY KEY CLUSTERED  " & _
"( [StatusID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY]; " & _
 " SET IDENTITY_INSERT ePackageStatus ON; " & _
 "INSERT INTO ePackageStatus (StatusID, Status) VALUES (1, 'Received'); " & _
"INSERT INTO ePackageStatus (StatusID, Status) VALUES (2, 'Accepted'); " & _
"INSERT INTO ePackageStatus (StatusID, Status) VALUES (4, 'Rejected'); " & _
"INSERT INTO ePackageStatus (StatusID, Status) VALUES (5, 'Error'); " & _
"SET IDENTITY_INSERT ePackageStatus OFF; "
    End Function

    Private Function ePackageXMLTable() As String
        ' The xml column type makes SQL Server check that FullXML is well-formed. A malformed
        ' document makes the insert fail, and an empty value cannot be stored because the column
        ' is NOT NULL.
        Return "CREATE TABLE [dbo].[ePackageXML]( " & _
 "[ID] [int] IDENTITY(1,1) NOT NULL, " & _
 "[ePackageID] [int] NOT NULL, " & _
 "[FullXML] [xml] NOT NULL, " & _
 "CONSTRAINT [PK_ePackageXML] PRIMARY KEY CLUSTERED  " & _
"( [ID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY]; "
    End Function

    ''' <summary>
    ''' SortOrder is nullable, so reasons inserted without it have no defined position when rows are
    ''' ordered by that column.
    ''' </summary>
    Private Function eRejectionReasonsTable() As String
        ' Active defaults to 1 when an insert omits it.
        Return "CREATE TABLE [dbo].[eRejectionReasons](" & _
" [eRejectionReasonID] [int] IDENTITY(1,1) NOT NULL," & _
" [Reason] [varchar](150) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [SortOrder] [int] NULL," & _
" [Active] [bit] NULL DEFAULT ((1))," & _
" CONSTRAINT [PK_eRejectionReasons] PRIMARY KEY CLUSTERED  " & _
"( [eRejectionReasonID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY]; "
    End Function

    Private Function checkoutTable() As String
        ' Expiration is required on every insert. CheckedOut has a named default,
        ' DF_Checkouts_CheckedOut, so a row inserted without that column starts as 0. UserId may
        ' be NULL, leaving Workstation as the only other record of who holds the item.
        Return "CREATE TABLE [dbo].[Checkouts](" & _
" [CheckoutID] [int] IDENTITY(1,1) NOT NULL," & _
" [ItemID] [int] NOT NULL," & _
" [ItemType] [int] NOT NULL," & _
" [UserId] [int] NULL," & _
" [Workstation] [varchar](200) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
" [Expiration] [datetime] NOT NULL," & _
" [CheckedOut] [bit] NOT NULL CONSTRAINT [DF_Checkouts_CheckedOut]  DEFAULT ((0))," & _
" CONSTRAINT [PK_Checkouts] PRIMARY KEY CLUSTERED  " & _
"( [CheckoutID] Asc )WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY] " & _
") ON [PRIMARY] "
    End Function

    Private Function alterTables() As String
        ' Every added column is nullable and has no default, so existing eVendors and Receipts
        ' rows get NULL in it. Adding a column that already exists raises an error, so these
        ' statements also fail on a second run.
        Return "ALTER TABLE eVendors ADD eRejectionString varchar(150); " & _
"ALTER TABLE Receipts ADD ePackageID int NULL; " & _
 "ALTER TABLE eVendors ADD Username VarChar(100); " & _
"ALTER TABLE eVendors ADD Password VarChar(100); "
    End Function

End Class
End Namespace
