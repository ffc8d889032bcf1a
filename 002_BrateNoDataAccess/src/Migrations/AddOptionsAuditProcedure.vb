' Creates the stored procedure dbo.GetOptionsAudit_ByDateRange, which turns the stored row
' versions of dbo.Options into a change log with one row per changed field. Up checks the server
' version, drops any existing copy, and then creates through sp_executesql either the real
' procedure or an empty one with the same six columns. Down drops it again. The real body reads
' dbo.Options FOR SYSTEM_TIME ALL, so it relies on the system versioning that
' EnableOptionsTemporalTables switches on under the same version test.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddOptionsAuditProcedure
        Inherits DbMigration
        Implements IDBUpdate

        ''' <summary>
        ''' Release tag attached to the single DBUpdate entry that UpdateDescriptions reports.
        ''' </summary>
        Const RELEASE_VERSION As String = "2026.1.0.0"

        ''' <summary>
        ''' Each read builds a new one-entry list that pairs the change text with RELEASE_VERSION.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Added stored procedure to query Options table audit records.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' LAG over each OptionKey, ordered by ValidFrom, pairs every version with the one
            ' before it. Each UNION ALL branch emits a row when the previous value is present and
            ' differs. Example: versions with OptionValue A, B, B give one OptionValue row, A to
            ' B, because the first version has no predecessor and the third matches. Rows are kept
            ' only when LastModifiedAt falls from @StartDate up to but not including @EndDate.
            ' Output is sorted by key, time and field. The empty variant uses WHERE 1 = 0 to
            ' return the same columns with no rows.
            Me.Sql("
                DECLARE @Major int = CAST(SERVERPROPERTY('ProductMajorVersion') AS int);
                DECLARE @Build int = CAST(SERVERPROPERTY('ProductBuild') AS int);

                IF OBJECT_ID('dbo.GetOptionsAudit_ByDateRange', 'P') IS NOT NULL
                    DROP PROCEDURE dbo.GetOptionsAudit_ByDateRange;

                DECLARE @sql nvarchar(max);

                IF (@Major >= 14) OR (@Major = 13 AND @Build >= 4001)
                BEGIN
                    -- REAL proc
                    SET @sql = N'
        CREATE PROCEDURE dbo.GetOptionsAudit_ByDateRange
            @StartDate datetime2,
            @EndDate   datetime2
        AS
        BEGIN
            SET NOCOUNT ON;

            ;WITH Versions AS
            (
                SELECT 
                    o.OptionKey,
                    o.OptionValue,
                    o.Workstation,
                    o.UserId,
                    o.LastModifiedBy,
                    o.LastModifiedAt,
                    o.ValidFrom,
                    o.ValidTo
                FROM dbo.Options FOR SYSTEM_TIME ALL AS o
            ),
            Ordered AS
            (
                SELECT
                    v.*,
                    LAG(v.OptionValue)    OVER (PARTITION BY v.OptionKey ORDER BY v.ValidFrom) AS PrevOptionValue,
                    LAG(v.Workstation)    OVER (PARTITION BY v.OptionKey ORDER BY v.ValidFrom) AS PrevWorkstation,
                    LAG(v.UserId)         OVER (PARTITION BY v.OptionKey ORDER BY v.ValidFrom) AS PrevUserId,
                    LAG(v.LastModifiedBy) OVER (PARTITION BY v.OptionKey ORDER BY v.ValidFrom) AS PrevUser,
                    LAG(v.LastModifiedAt) OVER (PARTITION BY v.OptionKey ORDER BY v.ValidFrom) AS PrevTime
                FROM Versions AS v
            )
            SELECT
                Ordered.OptionKey,
                Ordered.LastModifiedAt                         AS ChangeTime,
                Ordered.LastModifiedBy                         AS ChangedBy,
                ''OptionValue''                                AS FieldName,
                CAST(Ordered.PrevOptionValue AS nvarchar(max)) AS OldValue,
                CAST(Ordered.OptionValue     AS nvarchar(max)) AS NewValue
            FROM Ordered
            WHERE 
                Ordered.PrevOptionValue IS NOT NULL 
                AND (
                    Ordered.PrevOptionValue <> Ordered.OptionValue
                    OR (Ordered.PrevOptionValue IS NULL AND Ordered.OptionValue IS NOT NULL)
                    OR (Ordered.PrevOptionValue IS NOT NULL AND Ordered.OptionValue IS NULL)
                )
                AND Ordered.LastModifiedAt >= @StartDate
                AND Ordered.LastModifiedAt <  @EndDate

            UNION ALL

            SELECT
                Ordered.OptionKey,
                Ordered.LastModifiedAt                           AS ChangeTime,
                Ordered.LastModifiedBy                           AS ChangedBy,
                ''Workstation''                                  AS FieldName,
                CAST(Ordered.PrevWorkstation AS nvarchar(max))   AS OldValue,
                CAST(Ordered.Workstation     AS nvarchar(max))   AS NewValue
            FROM Ordered
            WHERE 
                Ordered.PrevWorkstation IS NOT NULL 
                AND (
                    Ordered.PrevWorkstation <> Ordered.Workstation
                    OR (Ordered.PrevWorkstation IS NULL AND Ordered.Workstation IS NOT NULL)
                    OR (Ordered.PrevWorkstation IS NOT NULL AND Ordered.Workstation IS NULL)
                )
                AND Ordered.LastModifiedAt >= @StartDate
                AND Ordered.LastModifiedAt <  @EndDate

            UNION ALL

            SELECT
                Ordered.OptionKey,
                Ordered.LastModifiedAt                         AS ChangeTime,
                Ordered.LastModifiedBy                         AS ChangedBy,
                ''UserId''                                     AS FieldName,
                CAST(Ordered.PrevUserId AS nvarchar(max))      AS OldValue,
                CAST(Ordered.UserId     AS nvarchar(max))      AS NewValue
            FROM Ordered
            WHERE 
                Ordered.PrevUserId IS NOT NULL 
                AND (
                    Ordered.PrevUserId <> Ordered.UserId
                    OR (Ordered.PrevUserId IS NULL AND Ordered.UserId IS NOT NULL)
                    OR (Ordered.PrevUserId IS NOT NULL AND Ordered.UserId IS NULL)
                )
                AND Ordered.LastModifiedAt >= @StartDate
                AND Ordered.LastModifiedAt <  @EndDate

            ORDER BY 
                OptionKey,
                ChangeTime,
                FieldName;
        END
        ';
                END
                ELSE
                BEGIN
                    -- STUB proc (keeps UI calls from failing)
                    SET @sql = N'
        CREATE PROCEDURE dbo.GetOptionsAudit_ByDateRange
            @StartDate datetime2,
            @EndDate   datetime2
        AS
        BEGIN
            SET NOCOUNT ON;

            SELECT
                CAST(NULL AS nvarchar(255)) AS OptionKey,
                CAST(NULL AS datetime2(3))  AS ChangeTime,
                CAST(NULL AS nvarchar(256)) AS ChangedBy,
                CAST(NULL AS nvarchar(128)) AS FieldName,
                CAST(NULL AS nvarchar(max)) AS OldValue,
                CAST(NULL AS nvarchar(max)) AS NewValue
            WHERE 1 = 0;
        END
        ';
                END

                EXEC sys.sp_executesql @sql;
            ")
        End Sub

        ''' <summary>
        ''' OBJECT_ID guards the drop, so running Down when the procedure is already gone does
        ''' nothing.
        ''' </summary>
        Public Overrides Sub Down()
            Me.Sql("
                    IF OBJECT_ID('dbo.GetOptionsAudit_ByDateRange', 'P') IS NOT NULL
                    DROP PROCEDURE dbo.GetOptionsAudit_ByDateRange;
                ")
        End Sub
    End Class
End Namespace
