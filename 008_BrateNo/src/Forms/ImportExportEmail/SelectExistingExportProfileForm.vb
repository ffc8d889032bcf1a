' Lets the user pick an existing export profile and copy it under a new name for this workstation.
' The constructor starts a background load of the profile list, using criteria that pass this
' machine's name as the excluded workstation, and the completion handler binds the list to the
' combo box. The load button validates the selection and the name, asks the service to copy the
' profile, and announces the new profile id through ExportProfileCopied. The worker's handlers are
' detached when the form closes.
Imports System.ComponentModel
Imports System.Linq
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Services

Namespace BrateNo.Forms.ImportExportEmail
Public Class SelectExistingExportProfileForm

#Region "Constructors"
    Public Sub New()
        Me.InitializeComponent()

        Me._formLoadingBackgroundWorker = New BackgroundWorker()
        AddHandler Me._formLoadingBackgroundWorker.DoWork, AddressOf Me._formLoadingBackgroundWorker_DoWork
        AddHandler Me._formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf Me._formLoadingBackgroundWorker_RunWorkerCompleted
        ' Loading starts before the form is shown, so the combo box stays empty until the worker
        ' completes.
        Me._formLoadingBackgroundWorker.RunWorkerAsync()
    End Sub
#End Region

#Region "Events"
    Public Event ExportProfileCopied(profileId As Integer)
#End Region

#Region "Private Members"
    Private ReadOnly _formLoadingBackgroundWorker As BackgroundWorker
#End Region

#Region "Event Handlers"
    Private Sub SelectExistingExportProfileForm_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        RemoveHandler Me._formLoadingBackgroundWorker.DoWork, AddressOf Me._formLoadingBackgroundWorker_DoWork
        RemoveHandler Me._formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf Me._formLoadingBackgroundWorker_RunWorkerCompleted
    End Sub
    Private Sub SelectExistingExportProfileForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = ComboBoxProfiles
    End Sub
    Private Sub ButtonLoadSelectedProfile_Click(sender As Object, e As EventArgs) Handles ButtonLoadSelectedProfile.Click
        Dim dr As DialogResult = Me._validateNewProfile()
        If dr = System.Windows.Forms.DialogResult.OK Then
            Dim utilitiesSvc = New UtilitiesService(SqlConnectionString)
            Dim copyExportProfileArgs = New CopyExportProfileArgs()
            ' CInt is reached only after validation has confirmed that a selected value exists.
            copyExportProfileArgs.ProfileIdToCopy = CInt(Me.ComboBoxProfiles.SelectedValue)
            copyExportProfileArgs.UserId = CurrentUser.UserID
            copyExportProfileArgs.WorkstationName = GetMachineName()
            copyExportProfileArgs.NewProfileName = Me.TextBoxProfileName.Text.Trim()
            ' The service returns the id of the newly created copy, which listeners receive as is.
            Dim newProfileId As Integer = utilitiesSvc.CopyExportProfile(copyExportProfileArgs)
            RaiseEvent ExportProfileCopied(newProfileId)
        End If
    End Sub
    Private Sub _formLoadingBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' If loading threw, or returned something other than the expected list, the combo box is
        ' left unbound with no message. The copy button then fails validation because nothing is
        ' selected.
        If e.Error Is Nothing AndAlso TypeOf e.Result Is List(Of StandardComboBoxItem) Then
            Dim items = DirectCast(e.Result, List(Of StandardComboBoxItem))
            Me.ComboBoxProfiles.DataSource = items
            Me.ComboBoxProfiles.DisplayMember = "DisplayText"
            Me.ComboBoxProfiles.ValueMember = "Value"
        End If
    End Sub
    ''' <summary>
    ''' Runs on a worker thread, so it reads no controls and hands the list back through e.Result
    ''' for the completion handler to bind.
    ''' </summary>
    Private Sub _formLoadingBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim utilitiesSvc = New UtilitiesService(SqlConnectionString)
        Dim criteria = New ExportProfileCriteria With {
            .ExcludedWorkstation = GetMachineName(),
            .IncludeWorkstationNameInListItemText = True
        }
        Dim values = utilitiesSvc.GetExportProfileComboBoxItems(criteria)
        e.Result = values
    End Sub
#End Region

#Region "Private Methods"
    Private Function _validateNewProfile() As DialogResult
        Dim validationItems = New List(Of ValidationItem)
        Dim result = DialogResult.OK

        ' Unlike the rename dialog, all checks run together, so the summary can list a missing
        ' selection and a bad name at once.
        If Me.ComboBoxProfiles.SelectedValue Is Nothing Then
            validationItems.Add(New ValidationItem("A profile to copy is required", ErrorSeverity.Must, 0))
        End If

        If String.IsNullOrWhiteSpace(Me.TextBoxProfileName.Text) Then
            validationItems.Add(New ValidationItem("New profile name is required", ErrorSeverity.Must, 0))
        Else
            Dim utilitiesSvc = New UtilitiesService(SqlConnectionString)
            ' The existence check is given this machine's name only, so a matching name tied to
            ' another workstation does not block the copy.
            Dim profileExistsForWorkstation = utilitiesSvc.DoesExportProfileExistForWorkstation(Me.TextBoxProfileName.Text.Trim(), GetMachineName())
            If profileExistsForWorkstation Then
                validationItems.Add(New ValidationItem("Profile name already exists for workstation.", ErrorSeverity.Must, 0))
            End If
        End If
        If validationItems.Any Then
            Using validationSummaryForm = New DisplayValidationResultsForm(validationItems)
                result = validationSummaryForm.ShowDialog()
            End Using
        End If
        Return result
    End Function
#End Region

End Class
End Namespace
