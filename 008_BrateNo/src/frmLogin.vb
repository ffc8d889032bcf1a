' Login dialog that lists the configured database connections, switches the active database when
' the user picks one, and checks a username and password. The _connected and _failedLogin flags
' decide which alert label ShowAlerts shows, and the dialog's height follows the alert area. A
' successful login stores the user, starts two background workers and closes the dialog. One
' worker records this workstation's program version and the other aligns its install path with the
' server's. Closing without a login, or after a skipped migration, ends the application.
Imports System.ComponentModel
Imports BrateNo.CommonModule

Namespace BrateNo
Partial Public Class frmLogin

    Private _databases As List(Of DatabaseConnectionInfo)
    ''' <summary>
    ''' Starts True so that no "no connection" alert shows before any database has been tried.
    ''' </summary>
    Private _connected As Boolean = True
    Private _failedLogin As Boolean = False
    Private _changingLogin As Boolean = False
    ''' <summary>
    ''' Its DoWork handler is attached in the constructor and detaches itself on its first run.
    ''' </summary>
    Private ReadOnly _updateWorkstationDetailsWorker As BackgroundWorker
    Private WithEvents _checkConfigurationWorker As New BackgroundWorker
    ''' <summary>
    ''' Carries the outcome of the install-path check from the worker thread to RunWorkerCompleted
    ''' through e.Result.
    ''' </summary>
    Private Class PathChange
        Public Property Changed As Boolean = False
        Public Property OldPath As String = String.Empty
        Public Property NewPath As String = String.Empty
    End Class
    ''' <summary>
    ''' The class constructor
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _updateWorkstationDetailsWorker = New BackgroundWorker()
        AddHandler _updateWorkstationDetailsWorker.DoWork, AddressOf _UpdateWorkstationDetailsWorker_DoWork
        AddHandler _checkConfigurationWorker.DoWork, AddressOf _checkConfigurationWorker_DoWork
    End Sub


    Private _originalCapsOn As Boolean = True
    Public Property SkippedMigration As Boolean

    Public Property ChangingLogin() As Boolean
        Get
            Return _changingLogin
        End Get

        Set(ByVal value As Boolean)
            _changingLogin = value
        End Set
    End Property


    Private Sub _UpdateWorkstationDetailsWorker_DoWork(
        ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Detaching here means the handler runs at most once for each form instance, even if the
        ' worker is started again.
        RemoveHandler _updateWorkstationDetailsWorker.DoWork, AddressOf _UpdateWorkstationDetailsWorker_DoWork

        Dim utilityService As New Services.UtilitiesService(SqlConnectionString)
        Dim versionString As String
        ' My.Application.Deployment is only usable under network (ClickOnce) deployment, so other
        ' installs report the assembly version. It is reached late-bound, so a runtime without
        ' System.Deployment (Mono) still runs this method.
        If (My.Application.IsNetworkDeployed) Then 'obtain the version number of this program
            versionString = CObj(My.Application).Deployment.CurrentVersion.ToString()
        Else
            versionString = Application.ProductVersion
        End If
        Try
            utilityService.UpdateWorkstationDetails(versionString)
        Catch ex As Exception
            ' The exception is stored as the result instead of being thrown on the worker thread,
            ' so a failed update does not interrupt the login.
            e.Result = ex
        End Try
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Get the help file name from the application startup path.
        hpMain.HelpNamespace = System.IO.Path.Combine(Application.StartupPath, "brateno.chm")

        ' When the login is being changed, the database list is neither loaded nor shown, and the
        ' alerts reflect the current flags.
        If _changingLogin Then ' Display label to let user know there is a connection error
            lblDatabase.Visible = False
            cboDatabases.Visible = False
            ShowAlerts()
        Else
            LoadDatabases()
        End If

        ResizeDialog()
    End Sub

    Public Sub LoadDatabases()
        Dim dbConnections As New DatabaseConnections
        _databases = dbConnections.Connections
        ' Sorting is turned on before items are added, so the list is alphabetical whatever order
        ' the connections come in.
        cboDatabases.Sorted = True

        For Each dbConnection In _databases
            cboDatabases.Items.Add(dbConnection.Name)
            If dbConnection.IsDefault Then
                ' Setting Text to an item selects it, which can raise SelectedIndexChanged and
                ' connect to the default database.
                cboDatabases.Text = dbConnection.Name
                ShowAlerts()
            End If
        Next

        If cboDatabases.Items.Count = 1 Then ' If there is only one database in the collection...
            cboDatabases.Enabled = False ' ... disable the control, as there is no need for a choice
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub SetEnabledState(ByVal bEnabled As Boolean)
        Me.txtUsername.Enabled = bEnabled
        Me.txtPassword.Enabled = bEnabled
        Me.btnOK.Enabled = bEnabled
        Me.btnCancel.Enabled = bEnabled
        ' A combo box with a single entry stays disabled, as LoadDatabases set it.
        If cboDatabases.Items.Count > 1 Then
            Me.cboDatabases.Enabled = bEnabled
        End If

        Application.DoEvents()
    End Sub

    Private Sub frmLogin_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Cancel reaches here with LoggedIn False, so cancelling the login quits the application.
        If Not LoggedIn OrElse SkippedMigration Then ' If not logged in or if user wants to exit Login
            LoggedIn = False
            Application.Exit()
        End If
    End Sub

    Private Sub cboDatabases_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabases.SelectedIndexChanged
        For Each dbConnection As DatabaseConnectionInfo In _databases
            ' Entries are matched by display name, so two connections sharing a name would both be
            ' tried in turn.
            If dbConnection.Name = cboDatabases.Text Then
                If SetDatabase(dbConnection.Server, dbConnection.Database) Then
                    CurrentConnectionInfo = dbConnection
                    _connected = True
                    _failedLogin = False
                    ' Only the credential fields and OK follow the connection state, and Cancel
                    ' stays usable.
                    SetControlState(True)
                    ShowAlerts()
                Else
                    _connected = False
                    SetControlState(False)
                    ShowAlerts()
                End If
            End If
        Next
    End Sub

    Public Sub ShowAlerts()
        lblNoConnection.Visible = False
        ' The license and database-update labels are hidden here and are not shown again by this
        ' method.
        lblLicense.Visible = False
        lblDatabaseUpdates.Visible = False
        lblIncorrectLogin.Visible = False

        If Not _connected Then
            lblNoConnection.Visible = True
        End If

        ' The incorrect-login alert is shown only while connected, so a connection error takes its
        ' place.
        If _connected Then
            If _failedLogin Then
                lblIncorrectLogin.Visible = True
            End If
        End If

        ResizeDialog()
    End Sub

    Public Sub ResizeDialog()
        ' The dialog keeps a fixed 315 pixels for the form itself plus the alert area. For
        ' example, an alert area 40 high gives a height of 355.
        Me.Height = 315 + AlertListFlow.Height
        Application.DoEvents()
    End Sub

    Public Sub SetControlState(ByVal enabled As Boolean)
        txtUsername.Enabled = enabled
        txtPassword.Enabled = enabled
        btnOK.Enabled = enabled
    End Sub


    Private Sub _checkConfigurationWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _checkConfigurationWorker.RunWorkerCompleted
        ' BackgroundWorker raises this on the thread that started it, which is the UI thread here,
        ' so showing a MessageBox is allowed. It can appear after the login dialog has closed.
        Dim change As PathChange = CType(e.Result, PathChange)
        If change.Changed Then

            Dim msg As String =
                "The installation path of this workstation did not match the value provided by the server.  The path " &
                "has been updated." & Environment.NewLine &
                Environment.NewLine &
                "Previous path:" & Environment.NewLine &
                change.OldPath & Environment.NewLine &
                Environment.NewLine &
                "New path:" & Environment.NewLine &
                change.NewPath
            MessageBox.Show(msg, "Install Path Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SetEnabledState(False)
        ' The username is trimmed, but the password is passed exactly as typed.
        Dim user As CurrentUserInfo = CurrentUserInfo.Login(txtUsername.Text.Trim(), txtPassword.Text)
        If user Is Nothing Then
            _failedLogin = True
            ShowAlerts()
            SetEnabledState(True)
            ' After a failure, the password text is selected so that typing replaces it.
            txtPassword.SelectAll()
            txtPassword.Focus()
            Return
        End If

        CurrentUser = user
        LoggedIn = True
        ' Both workers are started before Close, and they keep running after the dialog is gone.
        _updateWorkstationDetailsWorker.RunWorkerAsync()
        _checkConfigurationWorker.RunWorkerAsync()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Compares the install path the server holds (the UNC_Install_Path option) with the one this
    ''' workstation last used, and takes the server's when they differ.
    ''' </summary>
    Private Sub _checkConfigurationWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim change As New PathChange
        Dim serverPath As String = AppOptions.GetOption("UNC_Install_Path")
        Dim workstationPath As String = AppOptions.GetOptionByWorkstation("UNC_Install_Path")
        ' An empty server value never overwrites the workstation's path. The comparison ignores
        ' case, so "\\Srv\App" and "\\SRV\app" count as the same and nothing changes.
        If serverPath <> "" AndAlso Not String.Equals(serverPath, workstationPath, StringComparison.OrdinalIgnoreCase) Then
            AppOptions.SetOptionByWorkstation("UNC_Install_Path", serverPath)
            change.Changed = True
            change.OldPath = workstationPath
            change.NewPath = serverPath
        End If
        ' A PathChange is returned in every case, with Changed False when nothing was updated, so
        ' the completion handler always has an object to read.
        e.Result = change
    End Sub

End Class
End Namespace
