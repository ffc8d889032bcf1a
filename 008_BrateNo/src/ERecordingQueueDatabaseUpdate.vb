' Builds the Transact-SQL text for three stages of a SQL Server schema update covering workflow
' tasks, action items and eRecording packages; nothing here executes the SQL. GetSQLInstallScripts
' creates three tables and adds columns to WorkflowTasks and ePackage. GetSQLSecondaryScripts and
' GetSQLTertiaryScripts then add further columns, set task types, create the workflow step tables
' and seed them. The stages must run in that order: the secondary UPDATE uses a column that the
' install stage adds, and the tertiary ALTER targets ActionItems, which the install stage creates.
Namespace BrateNo


Public Class ERecordingQueueDatabaseUpdate

    ''' <summary>
    ''' Each part ends in semicolons and AppendLine puts it on its own line, so the result is one
    ''' batch that creates three tables and then alters existing ones. Running it a second time
    ''' errors, since CREATE TABLE fails when the table already exists.
    ''' </summary>
    Public Function GetSQLInstallScripts() As String

        Dim sb As New Text.StringBuilder()

        sb.AppendLine(addActionItemsTable())
        sb.AppendLine(addTaskActionItemsTable())
        sb.AppendLine(addEPackageImagesTable())
        sb.AppendLine(alterTables())

        Return sb.ToString()
    End Function

    Private Function addActionItemsTable() As String

        Dim sb As New Text.StringBuilder()

        sb.Append("CREATE TABLE [dbo].[ActionItems]( ")
        ' IDENTITY(1,1) numbers rows from 1 upward in steps of 1, so callers never supply ID.
        sb.Append("[ID] [int] IDENTITY(1,1) NOT NULL, ")
        sb.Append("[Title] [varchar](250) NOT NULL, ")
        sb.Append("[Active] [bit] NULL, ")
        sb.Append("[Sort] [int] NULL, ")
        sb.Append("CONSTRAINT [PK_ActionItems] PRIMARY KEY CLUSTERED  ")
        sb.Append("([ID] Asc")
        ' The WITH options apply to the primary key index; with IGNORE_DUP_KEY OFF, an insert with
        ' a duplicate key fails with an error instead of being skipped.
        sb.Append(") WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF)) ON [PRIMARY];")


        Return sb.ToString

    End Function

    Private Function addTaskActionItemsTable()

        Dim sb As New Text.StringBuilder()

        sb.Append("CREATE TABLE [dbo].[WorkflowTaskActionItems]( ")
        sb.Append("[ID] [int] IDENTITY(1,1) NOT NULL, ")
        ' TaskID and ActionItemID pair a workflow task with an action item; no foreign keys are
        ' declared, so the database does not check that either row exists.
        sb.Append("[TaskID] [int] NOT NULL, ")
        sb.Append("[ActionItemID] [int] NOT NULL, ")
        sb.Append("CONSTRAINT [PK_WorkflowTaskActionItems] PRIMARY KEY CLUSTERED ")
        sb.Append("([ID] Asc")
        sb.Append(")) ON [PRIMARY]; ")

        Return sb.ToString

    End Function

    Private Function addEPackageImagesTable()
        Dim sb As New Text.StringBuilder()

        sb.Append("CREATE TABLE [dbo].[ePackageImages]( ")
        sb.Append("[ID] [int] IDENTITY(1,1) NOT NULL, ")
        sb.Append("[ePackageID] [int] NOT NULL, ")
        sb.Append("[DocumentSequence] [int] NOT NULL, ")
        sb.Append("[ImageType] [int] NOT NULL, ")
        ' varbinary(max) stores each image as raw bytes, up to the SQL Server limit of 2 GB per
        ' value.
        sb.Append("[Image] [varbinary](max) NOT NULL, ")
        sb.Append("CONSTRAINT [PK_ePackageImages] PRIMARY KEY CLUSTERED  ")
        sb.Append("([ID] Asc")
        sb.Append(")) ON [PRIMARY]; ")

        Return sb.ToString
    End Function

    Private Function alterTables() As String
        Dim sb As New Text.StringBuilder()

        ' GROUP is a reserved word in T-SQL, hence the brackets. Adding a nullable column with a
        ' DEFAULT leaves existing rows NULL unless WITH VALUES is given, so only later inserts
        ' that omit [Group] get 0.
        sb.Append("ALTER TABLE WorkflowTasks ADD [Group] int DEFAULT 0; ")
        sb.Append("ALTER TABLE WorkflowTasks ADD [Type] int null; ")
        sb.Append("ALTER TABLE ePackage ADD [WorkflowTaskID] int null;")

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Kept apart from the install script: SQL Server compiles a whole batch before running it, so
    ''' an UPDATE naming WorkflowTasks.[Type] in the same batch as the ALTER that adds the column
    ''' would fail to compile. Run this only after the install script.
    ''' </summary>
    Public Function GetSQLSecondaryScripts() As String
        Dim sb As New Text.StringBuilder()

        sb.AppendLine(addERecSchemaIdToInstruments())
        sb.AppendLine(setWorkflowTypetoOne())

        Return sb.ToString()
    End Function

    Private Function addERecSchemaIdToInstruments() As String
        Dim sb As New Text.StringBuilder()

        sb.Append("ALTER TABLE Instruments ADD [eRecordingSchemaID] int null; ")

        Return sb.ToString
    End Function

    Private Function setWorkflowTypetoOne()
        Dim sb As New Text.StringBuilder

        ' Tasks with TaskId 1 through 6 get Type 1; a task with TaskId 7 keeps its current Type,
        ' which is NULL right after the install script.
        sb.Append("UPDATE WorkflowTasks SET [Type] = 1 WHERE TaskId <= 6; ")

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Must follow the install script because it alters ActionItems. The INSERTs can share a batch
    ''' with the CREATE TABLE for WorkflowSteps because SQL Server defers name resolution for tables
    ''' that do not exist yet.
    ''' </summary>
    Public Function GetSQLTertiaryScripts() As String
        Dim sb As New Text.StringBuilder()

        sb.AppendLine(addTypeColumnToActionItems())
        sb.AppendLine(createWorkflowStepsTable())
        sb.AppendLine(createRecordingWorkflowStepsTable())
        sb.AppendLine(insertDefaultDataIntoWorkflowSteps())

        Return sb.ToString()
    End Function

    Private Function addTypeColumnToActionItems() As String
        Dim sb As New Text.StringBuilder()

        ' As with [Group], existing action items get NULL here, and only new rows inserted without
        ' Type default to 1.
        sb.Append("ALTER TABLE ActionItems ADD Type int null DEFAULT 1; ")

        Return sb.ToString
    End Function

    Private Function createWorkflowStepsTable() As String
        Dim sb As New Text.StringBuilder()

        sb.Append("CREATE TABLE [dbo].[WorkflowSteps]( ")
        sb.Append("[ID] [int] IDENTITY(1,1) NOT NULL, ")
        sb.Append("[Name] [varchar](250) NOT NULL, ")
        sb.Append("[Instance] [varchar] (1000) NULL, ")
        sb.Append("[Description] [varchar] (1000) NULL, ")
        sb.Append("[Active] [bit] NULL, ")
        sb.Append("[Sort] [int] NULL, ")
        ' The seed INSERTs omit IsUserDefined, so each seeded step gets 0 from this default.
        sb.Append("[IsUserDefined] [bit] NOT NULL Default 0 ")
        sb.Append("CONSTRAINT [PK_WorkflowSteps] PRIMARY KEY CLUSTERED  ")
        sb.Append("([ID] Asc")
        sb.Append(") WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF)) ON [PRIMARY]; ")

        Return sb.ToString
    End Function

    Private Function createRecordingWorkflowStepsTable() As String
        Dim sb As New Text.StringBuilder()

        sb.Append("CREATE TABLE [dbo].[WorkflowTaskSteps]( ")
        sb.Append("[ID] [int] IDENTITY(1,1) NOT NULL, ")
        sb.Append("[WorkflowTaskID] [int] NOT NULL, ")
        ' WorkflowTaskID and WorkflowStepID pair a workflow task with a workflow step; no foreign
        ' keys are declared.
        sb.Append("[WorkflowStepID] [int] NOT NULL ")
        sb.Append("CONSTRAINT [PK_WorkflowTaskSteps] PRIMARY KEY CLUSTERED ")
        sb.Append("([ID] Asc")
        sb.Append(") WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF)) ON [PRIMARY];")

        Return sb.ToString
    End Function

    Private Function insertDefaultDataIntoWorkflowSteps()
        Dim sb As New Text.StringBuilder()

        ' Seeds five steps with Sort 1 to 5; on a freshly created table, IDENTITY gives them IDs 1
        ' to 5 in the same order. Instance holds a type name as text, for example
        ' 'ERecordingModule.Workflow.CreateReceipt' for the first step.
        sb.Append("INSERT INTO WorkflowSteps (Name, Instance, Description, Active, Sort) VALUES ('Create eRecording Receipt', 'ERecordingModule.Workflow.CreateReceipt', 'Creates a receipt using the current package information.', 1, 1); ")
        sb.Append("INSERT INTO WorkflowSteps (Name, Instance, Description, Active, Sort) VALUES ('Finalize Acceptance/Rejection', 'ERecordingModule.Workflow.ChangeStatus', 'Checks the package for any rejection reasons and will set the status of the package to Rejected if there are any rejection reasons, and Accepted if there are no rejection reasons.', 1, 2); ")
        sb.Append("INSERT INTO WorkflowSteps (Name, Instance, Description, Active, Sort) VALUES ('Reject Package at Current Queue', 'ERecordingModule.Workflow.RejectPackage', 'When placed in a Queues path the package will be set to Rejected status if there are any rejection reasons.', 1, 3); ")
        sb.Append("INSERT INTO WorkflowSteps (Name, Instance, Description, Active, Sort) VALUES ('Move To Next Queue', 'ERecordingModule.Workflow.MovePackage', 'Attempts to move the package to the next Queue if the status is still Received.', 1, 4); ")
        sb.Append("INSERT INTO WorkflowSteps (Name, Instance, Description, Active, Sort) VALUES ('Close viewing tab', 'ERecordingModule.Workflow.CloseTab', 'Closes the current tab that the package information is displayed in.', 1, 5); ")

        Return sb.ToString
    End Function

End Class
End Namespace
