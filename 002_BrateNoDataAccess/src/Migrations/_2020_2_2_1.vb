Namespace Migrations
    Partial Public Class _2020_2_2_1
        Public Overrides Sub Up()
            ' Each GO starts a new batch, which CREATE TRIGGER needs because it must be the first
            ' statement in its batch. The trigger does nothing unless the brateno_auditing
            ' database exists. Type is 1 for insert, 2 for update and 3 for delete. The inserted
            ' and deleted tables are copied to #ins and #del because the dynamic SQL run by exec
            ' cannot see them. Inserts and deletes log only the columns listed in
            ' @InsertDeleteColumns, here DepartmentID. Updates log each column whose
            ' COLUMNS_UPDATED bit is set and whose value changed, including changes to or from
            ' null. For column ordinal 10 the test reads byte 2 with bit value 2. PrimaryKey is
            ' stored as text such as <Col=value>. A table without a primary key raises a severity
            ' 16 error. Each audit row gets one row per changed column.
            Sql("
SET ANSI_NULLS ON
GO

SET QUOTED_IDENTIFIER ON
GO

CREATE trigger [dbo].[tr_documents] on [dbo].[Documents] for insert, update, delete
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
	@UpdateDate varchar(21) ,
	@UserName varchar(128) ,
	@Type int ,
	@IdentifyingField varchar(128),
	@PKSelect varchar(1000),
	@InsertDeleteColumns varchar(1000),
	@IdentifyingFieldColumn varchar(128)
	
	select @DataBaseName = db_name()

	-- Update these fields when adding this trigger to a new table
	-------------------------------------------------------------------------------------------------------
	select @TableName = 'documents'
	select @InsertDeleteColumns = '(''DepartmentID'')'
	select @IdentifyingFieldColumn = 'DocNumber'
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
			select @sql = 
			CASE
			When @Type = 3 Then @sql + 	',d.' + @IdentifyingFieldColumn
			Else  @sql + ',i.' + @IdentifyingFieldColumn
			End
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
			exec (@sql)
		end
	end

End
GO

ALTER TABLE [dbo].[Documents] ENABLE TRIGGER [tr_documents]
GO
", False)
        End Sub
        
        Public Overrides Sub Down()
            ' Dropping the trigger leaves rows already written to AuditRecords in place.
            Sql("Drop Trigger [tr_documents]", False)
        End Sub
    End Class
End Namespace
