' Replaces the body of the tr_parties audit trigger on Parties through ALTER TRIGGER scripts
' passed to EF's Sql call. Up installs a body whose identifying value is looked up per audited
' row, and Down reinstalls the earlier body. Both bodies copy inserted and deleted into temp
' tables and build join and key text from the table's primary key. They then walk the columns by
' ordinal position, building and executing one dynamic INSERT into AuditRecords in the auditing
' database for each column that passes the updated-bit test.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.0")>
    Public NotInheritable Class FixPartiesAuditTrigger
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Release label paired with the description returned by UpdateDescriptions.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2020.2.0.0"
        'fix for party audit trigger issue 20200420

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(FixPartiesAuditTrigger))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF compares this Id with its migration history. Renaming the class leaves the
                ' recorded identity alone, but changing this string makes EF treat the migration
                ' as new.
                Return "202004202006080_2020_2_P2_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Model snapshot read from the 'Target' entry of this class's resources, which EF
                ' uses as the model state after this migration.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim DBUpdateList As New List(Of Common.POCO.DBUpdate)

                ' The change this note describes lies in Up's identifying-field expression. For
                ' each audited row, a correlated subquery reads DocNumber from Documents where
                ' Documents.DocID equals that row's DocID, taken from i for types 1 and 2 and from
                ' d for type 3. COALESCE turns a NULL DocID, or one with no Documents row, into
                ' ''. So deleting a party that has no document still writes its PartyName audit
                ' row, with IdentifyingField set to ''.
                DBUpdateList.Add(New Common.POCO.DBUpdate("Fixed issue with Parties auditing trigger when deleting parties with no associated document.", RELEASE_VERSION))

                Return DBUpdateList
            End Get
        End Property

        Public Overrides Sub Up()
            ' ALTER TRIGGER has to open its own batch, hence the GO after each SET statement. The
            ' ANSI_NULLS and QUOTED_IDENTIFIER values are stored with the trigger. Auditing runs
            ' only when the brateno_auditing database exists. Type is 1 for insert, 2 for update
            ' and 3 for delete. A statement that touches no rows counts as 3 but writes nothing,
            ' because both pseudo-tables are empty. Inserts and deletes audit only PartyName.
            ' Updates audit each column whose COLUMNS_UPDATED bit is set and whose value changed,
            ' including NULL to a value and back. For example, column 10 maps to byte 2 with bit
            ' value 2. A table without a primary key raises an error instead of being audited,
            ' since the join of new to old rows and the recorded key both come from that key.
            Sql("
                SET ANSI_NULLS ON
GO
SET QUOTED_IDENTIFIER ON
GO
ALTER trigger [dbo].[tr_parties] on [dbo].[Parties] for insert, update, delete
as

If(db_id(N'brateno_auditing') IS NOT NULL)
Begin

declare @bit int ,
	@field int ,
	@maxfield int ,
	@char int ,
	@fieldname varchar(128) ,
	@DataBaseName varchar(128) ,
	@TableName varchar(128) ,
	@PKCols varchar(1000) ,
	@sql varchar(2000), 
	@identifyingFieldSql varchar(2000),
	@UpdateDate varchar(21) ,
	@UserName varchar(128) ,
	@Type int ,
	@IdentifyingField varchar(128),
	@PKSelect varchar(1000),
	@InsertDeleteColumns varchar(1000),
	@IdentifyingFieldColumn varchar(128),
	@IdentifyingFieldForeignKey varchar(128),
	@IdentifyingFieldForeignKeyTable varchar(128),
	@IdentifyingFieldForeignKeyColumn varchar(128),
	@IdentifyingFieldValue varchar(128)	
	
	select @DataBaseName = db_name()

	-- Update these fields when adding this trigger to a new table
	-------------------------------------------------------------------------------------------------------
	select @TableName = 'Parties'
	select @InsertDeleteColumns = '(''PartyName'')'
	select @IdentifyingFieldColumn = 'DocNumber'
	select @IdentifyingFieldForeignKey = 'DocID'
	select @IdentifyingFieldForeignKeyTable = 'Documents'
	select @IdentifyingFieldForeignKeyColumn = 'DocID'
	-------------------------------------------------------------------------------------------------------

	-- date and user
	select 	@UserName = system_user ,
		@UpdateDate = convert(varchar(8), getdate(), 112) + ' ' + convert(varchar(12), getdate(), 114)

	-- Action
	if exists (select * from inserted)
		if exists (select * from deleted)
			select @Type = 2
		else
			select @Type = 1			
		else
			select @Type = 3		
	
		-- get list of columns
		select * into #ins from inserted
		select * into #del from deleted

		DECLARE @deleteTable XML = (SELECT * FROM #del FOR XML AUTO)
		DECLARE @insertTable XML = (SELECT * FROM #ins FOR XML AUTO)

		if @IdentifyingFieldForeignKey = ''
			BEGIN
				if @Type = 1 OR @Type = 2
					select @identifyingFieldSql = ',i.' + @IdentifyingFieldColumn
				else 
					select @identifyingFieldSql =  ',d.' + @IdentifyingFieldColumn
			END
		ELSE
			BEGIN
				if @Type = 1 OR @Type = 2
					select @identifyingFieldSql = ', COALESCE((SELECT DISTINCT ' + @IdentifyingFieldColumn + ' FROM ' + @IdentifyingFieldForeignKeyTable + ' WHERE ' + @IdentifyingFieldForeignKeyTable + '.' + @IdentifyingFieldForeignKeyColumn + ' = i.' + @IdentifyingFieldForeignKey + '),'''')'
				else 
					select @identifyingFieldSql = ', COALESCE((SELECT DISTINCT ' + @IdentifyingFieldColumn + ' FROM ' + @IdentifyingFieldForeignKeyTable + ' WHERE ' + @IdentifyingFieldForeignKeyTable + '.' + @IdentifyingFieldForeignKeyColumn + ' = d.' + @IdentifyingFieldForeignKey + '),'''')'
			END
		
		-- Get primary key columns for full outer join
		select	@PKCols = coalesce(@PKCols + ' and', ' on') + ' i.' + c.COLUMN_NAME + ' = d.' + c.COLUMN_NAME
		from	INFORMATION_SCHEMA.TABLE_CONSTRAINTS pk ,
			INFORMATION_SCHEMA.KEY_COLUMN_USAGE c
		where 	pk.TABLE_NAME = @TableName
		and	CONSTRAINT_TYPE = 'PRIMARY KEY'
		and	c.TABLE_NAME = pk.TABLE_NAME
		and	c.CONSTRAINT_NAME = pk.CONSTRAINT_NAME
	
		-- Get primary key select for insert
		select @PKSelect = coalesce(@PKSelect+'+','') + '''<' + COLUMN_NAME + '=''+convert(varchar(100),coalesce(i.' + COLUMN_NAME +',d.' + COLUMN_NAME + '))+''>''' 
		from	INFORMATION_SCHEMA.TABLE_CONSTRAINTS pk ,
			INFORMATION_SCHEMA.KEY_COLUMN_USAGE c
		where 	pk.TABLE_NAME = @TableName
		and	CONSTRAINT_TYPE = 'PRIMARY KEY'
		and	c.TABLE_NAME = pk.TABLE_NAME
		and	c.CONSTRAINT_NAME = pk.CONSTRAINT_NAME
	
		if @PKCols is null
		begin
			raiserror('no PK on table %s', 16, -1, @TableName)
			return
		end
	
		select @field = 0, @maxfield = max(ORDINAL_POSITION) from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName
		while @field < @maxfield
		begin
			select @field = min(ORDINAL_POSITION) from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName and ORDINAL_POSITION > @field
			select @bit = (@field - 1 )% 8 + 1
			select @bit = power(2,@bit - 1)
			select @char = ((@field - 1) / 8) + 1
			if substring(COLUMNS_UPDATED(),@char, 1) & @bit > 0 or @Type in (1,3)
			begin
				select @fieldname = COLUMN_NAME from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName and ORDINAL_POSITION = @field
				select @sql = 		'insert [brateno_auditing].[dbo].AuditRecords (TypeId, DatabaseName, TableName, PrimaryKey, FieldName, OldValue, NewValue, IdentifyingField, UpdateDate, UserName)'
				select @sql = @sql + 	' select ' +  CONVERT(VARCHAR(1), @Type)
				select @sql = @sql + 	',''' + @DatabaseName + ''''
				select @sql = @sql + 	',''' + @TableName + ''''
				select @sql = @sql + 	',' + @PKSelect
				select @sql = @sql + 	',''' + @fieldname + ''''
				select @sql = @sql + 	',convert(varchar(Max),d.' + @fieldname + ')'
				select @sql = @sql + 	',convert(varchar(Max),i.' + @fieldname + ')'
				select @sql = @sql + 	@identifyingFieldSql				
				select @sql = @sql + 	',''' + @UpdateDate + ''''
				select @sql = @sql + 	',''' + replace(@UserName, '''', '''''') + ''''
				select @sql = @sql + 	' from #ins i full outer join #del d'
				select @sql = @sql + 	@PKCols
							select @sql =
				Case
				When @Type = 1 Or @Type = 3 Then @sql + ' where ''' + @fieldname + ''' In ' + @InsertDeleteColumns
				Else  @sql + ' where (i.' + @fieldname + ' <> d.' + @fieldname + '
							  or (i.' + @fieldname + ' is null and  d.' + @fieldname + ' is not null) 
							  or (i.' + @fieldname + ' is not null and  d.' + @fieldname + ' is null))' 
				End	
				print(@sql)		
				exec (@sql)
			end
		end
	End
            ")
        End Sub

        ''' <summary>
        ''' Down restores the earlier body. There the identifying value is one uncorrelated SELECT
        ''' DISTINCT DocNumber over all of #ins or #del joined to Documents, with no COALESCE. The
        ''' value therefore does not depend on which row is being audited, and it is NULL when no
        ''' affected row joins a document. The rest of the script matches Up.
        ''' </summary>
        Public Overrides Sub Down()
            ' In both scripts, @field advances to the smallest ORDINAL_POSITION above the current
            ' one, so gaps in ordinal positions are skipped. The loop stops at the highest
            ' position. print sends each generated statement to the caller as an informational
            ' message before exec runs it.
            Sql("SET ANSI_NULLS ON
GO
SET QUOTED_IDENTIFIER ON
GO
ALTER trigger [dbo].[tr_parties] on [dbo].[Parties] for insert, update, delete
as

If(db_id(N'brateno_auditing') IS NOT NULL)
Begin

declare @bit int ,
	@field int ,
	@maxfield int ,
	@char int ,
	@fieldname varchar(128) ,
	@DataBaseName varchar(128) ,
	@TableName varchar(128) ,
	@PKCols varchar(1000) ,
	@sql varchar(2000), 
	@identifyingFieldSql varchar(2000),
	@UpdateDate varchar(21) ,
	@UserName varchar(128) ,
	@Type int ,
	@IdentifyingField varchar(128),
	@PKSelect varchar(1000),
	@InsertDeleteColumns varchar(1000),
	@IdentifyingFieldColumn varchar(128),
	@IdentifyingFieldForeignKey varchar(128),
	@IdentifyingFieldForeignKeyTable varchar(128),
	@IdentifyingFieldForeignKeyColumn varchar(128),
	@IdentifyingFieldValue varchar(128)	
	
	select @DataBaseName = db_name()

	-- Update these fields when adding this trigger to a new table
	-------------------------------------------------------------------------------------------------------
	select @TableName = 'Parties'
	select @InsertDeleteColumns = '(''PartyName'')'
	select @IdentifyingFieldColumn = 'DocNumber'
	select @IdentifyingFieldForeignKey = 'DocID'
	select @IdentifyingFieldForeignKeyTable = 'Documents'
	select @IdentifyingFieldForeignKeyColumn = 'DocID'
	-------------------------------------------------------------------------------------------------------

	-- date and user
	select 	@UserName = system_user ,
		@UpdateDate = convert(varchar(8), getdate(), 112) + ' ' + convert(varchar(12), getdate(), 114)

	-- Action
	if exists (select * from inserted)
		if exists (select * from deleted)
			select @Type = 2
		else
			select @Type = 1			
		else
			select @Type = 3		
	
		-- get list of columns
		select * into #ins from inserted
		select * into #del from deleted

		DECLARE @deleteTable XML = (SELECT * FROM #del FOR XML AUTO)
		DECLARE @insertTable XML = (SELECT * FROM #ins FOR XML AUTO)

		if @IdentifyingFieldForeignKey = ''
			BEGIN
				if @Type = 1 OR @Type = 2
					select @identifyingFieldSql = ',i.' + @IdentifyingFieldColumn
				else 
					select @identifyingFieldSql =  ',d.' + @IdentifyingFieldColumn
			END
		ELSE
			BEGIN
				if @Type = 1 OR @Type = 2
					select @identifyingFieldSql = ', (SELECT DISTINCT ' + @IdentifyingFieldColumn + ' FROM #ins i JOIN ' + @IdentifyingFieldForeignKeyTable + ' ON ' + 'i.' + @IdentifyingFieldForeignKey + ' = ' + @IdentifyingFieldForeignKeyTable + '.' + @IdentifyingFieldForeignKeyColumn + ')'
				else 
					select @identifyingFieldSql = ', (SELECT DISTINCT ' + @IdentifyingFieldColumn + ' FROM #del d JOIN ' + @IdentifyingFieldForeignKeyTable + ' ON ' + 'd.' + @IdentifyingFieldForeignKey + ' = ' + @IdentifyingFieldForeignKeyTable + '.' + @IdentifyingFieldForeignKeyColumn  + ')'
			END
		
		-- Get primary key columns for full outer join
		select	@PKCols = coalesce(@PKCols + ' and', ' on') + ' i.' + c.COLUMN_NAME + ' = d.' + c.COLUMN_NAME
		from	INFORMATION_SCHEMA.TABLE_CONSTRAINTS pk ,
			INFORMATION_SCHEMA.KEY_COLUMN_USAGE c
		where 	pk.TABLE_NAME = @TableName
		and	CONSTRAINT_TYPE = 'PRIMARY KEY'
		and	c.TABLE_NAME = pk.TABLE_NAME
		and	c.CONSTRAINT_NAME = pk.CONSTRAINT_NAME
	
		-- Get primary key select for insert
		select @PKSelect = coalesce(@PKSelect+'+','') + '''<' + COLUMN_NAME + '=''+convert(varchar(100),coalesce(i.' + COLUMN_NAME +',d.' + COLUMN_NAME + '))+''>''' 
		from	INFORMATION_SCHEMA.TABLE_CONSTRAINTS pk ,
			INFORMATION_SCHEMA.KEY_COLUMN_USAGE c
		where 	pk.TABLE_NAME = @TableName
		and	CONSTRAINT_TYPE = 'PRIMARY KEY'
		and	c.TABLE_NAME = pk.TABLE_NAME
		and	c.CONSTRAINT_NAME = pk.CONSTRAINT_NAME
	
		if @PKCols is null
		begin
			raiserror('no PK on table %s', 16, -1, @TableName)
			return
		end
	
		select @field = 0, @maxfield = max(ORDINAL_POSITION) from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName
		while @field < @maxfield
		begin
			select @field = min(ORDINAL_POSITION) from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName and ORDINAL_POSITION > @field
			select @bit = (@field - 1 )% 8 + 1
			select @bit = power(2,@bit - 1)
			select @char = ((@field - 1) / 8) + 1
			if substring(COLUMNS_UPDATED(),@char, 1) & @bit > 0 or @Type in (1,3)
			begin
				select @fieldname = COLUMN_NAME from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName and ORDINAL_POSITION = @field
				select @sql = 		'insert [brateno_auditing].[dbo].AuditRecords (TypeId, DatabaseName, TableName, PrimaryKey, FieldName, OldValue, NewValue, IdentifyingField, UpdateDate, UserName)'
				select @sql = @sql + 	' select ' +  CONVERT(VARCHAR(1), @Type)
				select @sql = @sql + 	',''' + @DatabaseName + ''''
				select @sql = @sql + 	',''' + @TableName + ''''
				select @sql = @sql + 	',' + @PKSelect
				select @sql = @sql + 	',''' + @fieldname + ''''
				select @sql = @sql + 	',convert(varchar(Max),d.' + @fieldname + ')'
				select @sql = @sql + 	',convert(varchar(Max),i.' + @fieldname + ')'
				select @sql = @sql + 	@identifyingFieldSql				
				select @sql = @sql + 	',''' + @UpdateDate + ''''
				select @sql = @sql + 	',''' + replace(@UserName, '''', '''''') + ''''
				select @sql = @sql + 	' from #ins i full outer join #del d'
				select @sql = @sql + 	@PKCols
							select @sql =
				Case
				When @Type = 1 Or @Type = 3 Then @sql + ' where ''' + @fieldname + ''' In ' + @InsertDeleteColumns
				Else  @sql + ' where (i.' + @fieldname + ' <> d.' + @fieldname + '
							  or (i.' + @fieldname + ' is null and  d.' + @fieldname + ' is not null) 
							  or (i.' + @fieldname + ' is not null and  d.' + @fieldname + ' is null))' 
				End	
				print(@sql)		
				exec (@sql)
			end
		end
	End
            ")
        End Sub
    End Class
End Namespace
