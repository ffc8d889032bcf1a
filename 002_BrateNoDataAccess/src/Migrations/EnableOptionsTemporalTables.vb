' Turns dbo.Options into a system-versioned temporal table that keeps old row versions in
' dbo.OptionsHistory, and Down reverses this. Each direction is a single SQL batch that first
' checks the server's major version and build. On servers that fail the check it only prints a
' message. Up runs in order: backfill the period columns, add their defaults, add the PERIOD, then
' enable versioning. Down undoes these steps in reverse. Every step is guarded by a catalog check,
' so running either direction again skips work already done.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class EnableOptionsTemporalTables
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION As String = "2026.1.0.0"

        ''' <summary>
        ''' Each read returns a new list holding one entry with the change text and RELEASE_VERSION.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Update Options table for Auditing", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        ''' <summary>
        ''' Example of the gate: major 12 prints the skip message, while major 13 with build 4001 or
        ''' more, or any major of 14 and up, applies the changes. The backfill comes first because a
        ''' PERIOD needs ValidFrom and ValidTo set on every row, with ValidTo later than ValidFrom.
        ''' Rows that break this, such as one whose two values are equal, are reset to the widest
        ''' sentinel pair. A default is added only when the column has no default constraint under
        ''' any name.
        ''' </summary>
        Public Overrides Sub Up()
            ' The temporal DDL sits in @dyn, where doubled quotes become single quotes when it
            ' runs, so servers that fail the gate never parse it. The PERIOD is added before
            ' SYSTEM_VERSIONING is switched on, because versioning needs the period to exist.
            ' Versioning is enabled only when sys.tables reports a temporal_type other than 2, so
            ' an already versioned table is left alone.
            Me.Sql("
                DECLARE @Major int = CAST(SERVERPROPERTY('ProductMajorVersion') AS int);
                DECLARE @Build int = CAST(SERVERPROPERTY('ProductBuild') AS int);

                -- Only enable temporal on SQL 2016 SP1+ (build >= 4001) or newer versions.
                IF (@Major >= 14) OR (@Major = 13 AND @Build >= 4001)
                BEGIN
                    DECLARE @sql nvarchar(max);

                    --------------------------------------------------------
                    -- 1. Ensure existing rows have valid values
                    --------------------------------------------------------
                    UPDATE dbo.Options
                    SET 
                        ValidFrom = '1900-01-01T00:00:00',
                        ValidTo   = '9999-12-31T23:59:59'
                    WHERE ValidFrom IS NULL 
                       OR ValidTo IS NULL 
                       OR ValidTo <= ValidFrom;

                    --------------------------------------------------------
                    -- 2. Add default constraints (if missing)
                    --------------------------------------------------------
                    IF NOT EXISTS (
                        SELECT 1 FROM sys.default_constraints dc
                        JOIN sys.columns c ON c.object_id = dc.parent_object_id AND c.column_id = dc.parent_column_id
                        WHERE dc.parent_object_id = OBJECT_ID('dbo.Options')
                          AND c.name = 'ValidFrom'
                    )
                    BEGIN
                        ALTER TABLE dbo.Options
                        ADD CONSTRAINT DF_Options_ValidFrom
                        DEFAULT CONVERT(datetime2(0), '1900-01-01T00:00:00') FOR ValidFrom;
                    END

                    IF NOT EXISTS (
                        SELECT 1 FROM sys.default_constraints dc
                        JOIN sys.columns c ON c.object_id = dc.parent_object_id AND c.column_id = dc.parent_column_id
                        WHERE dc.parent_object_id = OBJECT_ID('dbo.Options')
                          AND c.name = 'ValidTo'
                    )
                    BEGIN
                        ALTER TABLE dbo.Options
                        ADD CONSTRAINT DF_Options_ValidTo
                        DEFAULT CONVERT(datetime2(0), '9999-12-31T23:59:59') FOR ValidTo;
                    END

                    --------------------------------------------------------
                    -- 3/4: Do the temporal-specific DDL inside dynamic SQL
                    --     so older servers (2012/2014) never parse temporal-only metadata
                    --------------------------------------------------------
                    DECLARE @dyn nvarchar(max) = N'
                        -- Add PERIOD FOR SYSTEM_TIME if it does not exist
                        IF NOT EXISTS (SELECT 1 FROM sys.periods WHERE object_id = OBJECT_ID(''dbo.Options''))
                        BEGIN
                            ALTER TABLE dbo.Options
                            ADD PERIOD FOR SYSTEM_TIME (ValidFrom, ValidTo);
                        END

                        -- Enable SYSTEM_VERSIONING if not already enabled (temporal_type check)
                        IF EXISTS (SELECT 1 FROM sys.tables WHERE object_id = OBJECT_ID(''dbo.Options'') AND temporal_type <> 2)
                        BEGIN
                            ALTER TABLE dbo.Options
                            SET (SYSTEM_VERSIONING = ON (HISTORY_TABLE = dbo.OptionsHistory));
                        END
                    ';
                    EXEC sys.sp_executesql @dyn;
                END
                ELSE
                BEGIN
                    -- Unsupported SQL Server version/build; skip temporal wiring.
                    PRINT 'Skipping temporal configuration for dbo.Options: SQL Server version/build not supported for system-versioned temporal tables in this migration.';
                END
            ")
        End Sub

        ''' <summary>
        ''' Reverses Up behind the same version gate, again inside dynamic SQL. Versioning is turned
        ''' off before the PERIOD is dropped, and the PERIOD is dropped before the defaults. The
        ''' dbo.OptionsHistory table stays in place as an ordinary table, and the ValidFrom and
        ''' ValidTo columns keep their values.
        ''' </summary>
        Public Overrides Sub Down()
            ' @dfSql starts from the literal that the final IF compares against; the four quotes
            ' become two inside @dyn. The SELECT then appends one DROP CONSTRAINT statement for
            ' each default found on ValidFrom or ValidTo, whatever its name, with QUOTENAME
            ' bracketing the name. Example: with DF_Options_ValidFrom and DF_Options_ValidTo
            ' present it holds two statements, and with none found EXEC is skipped.
            Me.Sql("
                DECLARE @Major int = CAST(SERVERPROPERTY('ProductMajorVersion') AS int);
                DECLARE @Build int = CAST(SERVERPROPERTY('ProductBuild') AS int);

                -- Only attempt to remove temporal wiring on SQL 2016 SP1+ or newer
                IF (@Major >= 14) OR (@Major = 13 AND @Build >= 4001)
                BEGIN
                    DECLARE @dyn nvarchar(max) = N'
                        --------------------------------------------------------
                        -- 1. Disable SYSTEM_VERSIONING (must happen first)
                        --------------------------------------------------------
                        IF EXISTS (
                            SELECT 1
                            FROM sys.tables
                            WHERE object_id = OBJECT_ID(''dbo.Options'')
                              AND temporal_type = 2   -- SYSTEM_VERSIONED_TEMPORAL_TABLE
                        )
                        BEGIN
                            ALTER TABLE dbo.Options SET (SYSTEM_VERSIONING = OFF);
                        END

                        --------------------------------------------------------
                        -- 2. Drop PERIOD FOR SYSTEM_TIME (if present)
                        --------------------------------------------------------
                        IF EXISTS (
                            SELECT 1 
                            FROM sys.periods 
                            WHERE object_id = OBJECT_ID(''dbo.Options'')
                        )
                        BEGIN
                            ALTER TABLE dbo.Options DROP PERIOD FOR SYSTEM_TIME;
                        END

                        --------------------------------------------------------
                        -- 3. Drop default constraints on ValidFrom/ValidTo (if they exist)
                        --------------------------------------------------------
                        DECLARE @dfSql nvarchar(max) = N'''';

                        SELECT @dfSql = @dfSql + CHAR(13)+CHAR(10) + ''ALTER TABLE dbo.Options DROP CONSTRAINT '' + QUOTENAME(dc.name) + '';'' 
                        FROM sys.default_constraints dc
                        JOIN sys.columns c 
                             ON c.object_id = dc.parent_object_id 
                            AND c.column_id = dc.parent_column_id
                        WHERE dc.parent_object_id = OBJECT_ID(''dbo.Options'')
                          AND c.name IN (''ValidFrom'', ''ValidTo'');

                        IF (@dfSql <> N'''')
                            EXEC(@dfSql);
                    ';
                    EXEC sys.sp_executesql @dyn;
                END
                ELSE
                BEGIN
                    PRINT 'Skipping temporal removal for dbo.Options: SQL Server version/build not supported by this migration.';
                END
            ")
        End Sub

    End Class
End Namespace
