Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Emailing documents from search results (DocumentSearchResultsViewModel's command): the results
''' are checked, what is found is shown for the user to go on or stop, and the email window opens
''' with the options the checks leave. The forms need a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class SearchResultsTests

    Private Const BirthDepartmentId As Integer = 9

    Private Class Seen
        Public Messages As New List(Of String)
        Public CouldContinue As Boolean
        Public EmailWindowOpened As Boolean
        Public SelectedOptionEnabled As Boolean
        Public AllDocumentsChecked As Boolean
    End Class

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Runs the command on the selection as the results screen does, answering the validation
    ''' dialog (Continue when offered) and closing the email window once it has loaded.
    ''' </summary>
    Private Shared Function SendByEmail(ByVal results As List(Of BrateNo.DocumentResult), ByVal selected As IEnumerable(Of BrateNo.DocumentResult)) As Seen
        Dim seen As New Seen
        Dim info As New BrateNo.Classes.DocumentSearchResultsInitiializationInfo With {.BirthDepartmentId = BirthDepartmentId, .CanEmailImages = True}
        Dim viewModel As New BrateNo.Classes.ViewModels.DocumentSearchResultsViewModel(info) With {.Data = results}
        Dim selection As New ObservableCollection(Of Object)(selected)
        Dim waited = Stopwatch.StartNew()
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.OfType(Of BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm)().FirstOrDefault()
                If dialog IsNot Nothing AndAlso dialog.Visible Then
                    seen.Messages.AddRange(Find(Of ListView)(dialog, "lvItems").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                    seen.CouldContinue = Find(Of Button)(dialog, "btnContinue").Visible
                    Find(Of Button)(dialog, If(seen.CouldContinue, "btnContinue", "btnClose")).PerformClick()
                    Return
                End If
                Dim email = Application.OpenForms.OfType(Of BrateNo.Forms.ImportExportEmail.EmailSearchResultsImagesForm)().FirstOrDefault()
                If email Is Nothing OrElse Not email.Visible Then Return
                If Find(Of ComboBox)(email, "ComboBoxMaxMessageSize").Items.Count = 0 AndAlso waited.Elapsed < TimeSpan.FromSeconds(20) Then Return
                seen.EmailWindowOpened = True
                seen.SelectedOptionEnabled = Find(Of RadioButton)(email, "RadioButtonSendFromSelectedDocuments").Enabled
                seen.AllDocumentsChecked = Find(Of RadioButton)(email, "RadioButtonSendFromAllDocuments").Checked
                email.Close()
            End Sub
        answer.Start()
        Try
            Assert.True(viewModel.SendDocumentsViaEmailCommand.CanExecute(selection))
            viewModel.SendDocumentsViaEmailCommand.Execute(selection)
        Finally
            answer.Stop()
        End Try
        Return seen
    End Function

    Private Shared Sub SignInToFreshDatabase(ByVal resourcePath As String)
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.AppOptions.SetOption("resource_path", resourcePath)
    End Sub

    ''' <summary>
    ''' A selection of birth records only can't be sent as "Selected Documents": the user is warned
    ''' of that and of the birth records left out of all results, goes on, and the email window
    ''' offers all documents only.
    ''' </summary>
    <Fact>
    Public Sub BirthRecordsAreLeftOutAndTheEmailWindowOffersWhatRemains()
        SignInToFreshDatabase(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))).FullName)
        Dim deed As New BrateNo.DocumentResult With {.DocID = 101, .DepartmentId = 1}
        Dim birth As New BrateNo.DocumentResult With {.DocID = 102, .DepartmentId = BirthDepartmentId}

        Dim seen = SendByEmail(New List(Of BrateNo.DocumentResult) From {deed, birth}, {birth})

        Assert.True(seen.CouldContinue)
        Assert.Equal(2, seen.Messages.Count)
        Assert.Contains(seen.Messages, Function(m) m.StartsWith("The selected documents only contain records from the Birth department"))
        Assert.Contains(seen.Messages, Function(m) m.StartsWith("The search results contain records from the Birth department that will be omitted"))
        Assert.True(seen.EmailWindowOpened)
        Assert.False(seen.SelectedOptionEnabled)
        Assert.True(seen.AllDocumentsChecked)
    End Sub

    ''' <summary>
    ''' Without a resource folder nothing can be sent: the user is told so, can only close, and no
    ''' email window opens; results of birth records only are refused the same way.
    ''' </summary>
    <Fact>
    Public Sub MissingResourceFolderOrOnlyBirthRecordsStopTheEmail()
        SignInToFreshDatabase(Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"), "missing"))
        Dim deed As New BrateNo.DocumentResult With {.DocID = 101, .DepartmentId = 1}

        Dim seen = SendByEmail(New List(Of BrateNo.DocumentResult) From {deed}, {deed})

        Assert.False(seen.CouldContinue)
        Assert.Equal({"Invalid resource path. Please verify your resource path in Global Options."}, seen.Messages)
        Assert.False(seen.EmailWindowOpened)

        modMain.AppOptions.SetOption("resource_path", Path.GetTempPath())
        Dim birth As New BrateNo.DocumentResult With {.DocID = 102, .DepartmentId = BirthDepartmentId}
        seen = SendByEmail(New List(Of BrateNo.DocumentResult) From {birth}, {birth})

        Assert.False(seen.CouldContinue)
        Assert.Single(seen.Messages)
        Assert.StartsWith("The search results contain only records from the Birth department", seen.Messages.Single())
        Assert.False(seen.EmailWindowOpened)
    End Sub

End Class
