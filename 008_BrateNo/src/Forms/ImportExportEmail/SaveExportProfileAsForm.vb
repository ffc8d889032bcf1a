' Lets the user keep or rename an export profile name and reports the choice to a listener. The
' constructor remembers the starting name and pre-fills the text box. The Copy button decides
' whether validation is needed, and validation shows a summary dialog whose result becomes the
' reported result. Listeners receive both that result and the trimmed name through UserClosedForm.
Imports System.ComponentModel
Imports System.Linq
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Services

Namespace BrateNo.Forms.ImportExportEmail
Public Class SaveExportProfileAsForm

#Region "Constructors"
    Public Sub New(profileName As String)
        Me.InitializeComponent()

        Me._startingProfileName = profileName
        Me.TextBoxProfileName.Text = profileName
    End Sub
#End Region
#Region "Private Members"
    ''' <summary>
    ''' Kept so the Copy button can skip validation when the name is unchanged.
    ''' </summary>
    Private ReadOnly _startingProfileName As String
#End Region

#Region "Events"
    Public Event UserClosedForm(args As SaveExportProfileAsEventArgs)
#End Region

#Region "Event Handlers"
    Private Sub SelectExistingExportProfileForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = TextBoxProfileName
    End Sub
    Private Sub ButtonCopy_Click(sender As Object, e As EventArgs) Handles ButtonCopy.Click
        Dim result As DialogResult = DialogResult.OK
        ' A name that matches the starting one after trimming, ignoring case, is accepted without
        ' a database check; for example, starting name "Daily" and typed " daily " give OK.
        If Not Me.TextBoxProfileName.Text.Trim().Equals(Me._startingProfileName, StringComparison.OrdinalIgnoreCase) Then
            result = Me._validateNewProfile()
        End If
        Dim args = New SaveExportProfileAsEventArgs()
        args.Result = result
        args.ProfileName = Me.TextBoxProfileName.Text.Trim()

        RaiseEvent UserClosedForm(args)
    End Sub
#End Region

#Region "Private Methods"
    Private Function _validateNewProfile() As DialogResult
        Dim validationItems = New List(Of ValidationItem)
        Dim result = DialogResult.OK

        If String.IsNullOrWhiteSpace(Me.TextBoxProfileName.Text) Then
            validationItems.Add(New ValidationItem("New profile name is required", ErrorSeverity.Must, 0))
        Else
            Dim utilitiesSvc = New UtilitiesService(SqlConnectionString)
            Dim profileExistsForWorkstation = utilitiesSvc.DoesExportProfileExistForWorkstation(Me.TextBoxProfileName.Text.Trim(), GetMachineName())
            If profileExistsForWorkstation Then
                validationItems.Add(New ValidationItem("Profile name already exists for workstation.", ErrorSeverity.Must, 0))
            End If
        End If
        ' Any failure shows the summary dialog, and its ShowDialog result replaces OK; with no
        ' failures, OK is returned without showing anything.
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
