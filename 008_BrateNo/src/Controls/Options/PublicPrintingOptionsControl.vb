' Loads the public-printing options on a background thread as soon as the control is built, then
' binds them on completion. The worker's DoWork asks the service for the current user's
' initialization info, and RunWorkerCompleted binds the departments, selects the stored department
' and then the stored instrument. Selecting a department fills the instrument list through the
' department handler, so the instrument can only be restored after that. _isLoading is raised
' during the background work and dropped just before the department is selected, so the handler
' does not query instruments too early. Save writes the department, the instrument and the
' unchanged historical index instrument back through the service.
Imports System.ComponentModel
Imports BrateNo.Services
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Criteria

Namespace BrateNo.Controls.Options
Public Class PublicPrintingOptionsControl

#Region "Fields"
    ''' <summary>
    ''' One worker, started once in the constructor; both its handlers are detached after a run or a
    ''' failure.
    ''' </summary>
    Private ReadOnly _publicPrintingControlWorker As BackgroundWorker
    ''' <summary>
    ''' True from the start of the background work until completion clears it; while True, the
    ''' department handler empties the instrument list instead of querying instruments.
    ''' </summary>
    Private _isLoading As Boolean
#End Region

#Region "Constructor(s)"

    Public Sub New()
        InitializeComponent()
        _publicPrintingControlWorker = New BackgroundWorker()
        AddHandler _publicPrintingControlWorker.DoWork, AddressOf _PublicPrintingControlWorker_DoWork
        AddHandler _publicPrintingControlWorker.RunWorkerCompleted, AddressOf _PublicPrintingControlWorker_RunWorkerCompleted
        _publicPrintingControlWorker.RunWorkerAsync()
    End Sub

#End Region

#Region "Event Handlers, etc."

    Private Sub _PublicPrintingControlWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            _isLoading = True
            Dim service As New PublicPrintingService(SqlConnectionString)
            Dim info = service.GetPublicPrintingOptionsInitializationInfo(CurrentUser.UserID)
            ' The info reaches the completion handler through e.Result.
            e.Result = info
        Catch ex As Exception
            ' On failure the work handler is detached and the error is passed on to the completion
            ' handler, which reports it.
            RemoveHandler _publicPrintingControlWorker.DoWork, AddressOf _PublicPrintingControlWorker_DoWork
            _isLoading = False
            Throw
        End Try
    End Sub

    Private Sub _PublicPrintingControlWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            ' On error only the completion handler is detached here; DoWork was already detached
            ' in its own Catch.
            RemoveHandler _publicPrintingControlWorker.RunWorkerCompleted, AddressOf _PublicPrintingControlWorker_RunWorkerCompleted
            MessageBox.Show(e.Error.Message)
            Return
        End If
        Dim info = TryCast(e.Result, PublicPrintingOptionsInitializationInfo)
        If info IsNot Nothing Then
            ComboBoxDepartments.DataSource = info.Departments
            ComboBoxDepartments.DisplayMember = "DisplayText"
            ComboBoxDepartments.ValueMember = "Value"
        End If

        ' Cleared before the department is selected so the selection handler loads that
        ' department's instruments.
        _isLoading = False
        Dim previousIndex As Integer = ComboBoxDepartments.SelectedIndex
        ComboBoxDepartments.SelectedValue = info.PublicPrintingDepartment
        ' Setting SelectedValue raises SelectedIndexChanged only if the index moves. For example,
        ' binding leaves index 0 selected and the stored department is item 0, so the index stays
        ' 0 and the handler is called directly to fill the instruments.
        If ComboBoxDepartments.SelectedIndex = previousIndex Then
            DepartmentComboBox_SelectedIndexChanged(ComboBoxDepartments, EventArgs.Empty)
        End If

        ' A stored value of 0 or less means no instrument, so the list is left as the handler
        ' filled it.
        If info.PublicPrintingInstrument > 0 Then
            ComboBoxInstruments.SelectedValue = info.PublicPrintingInstrument
        End If

        ' Both handlers are removed so nothing handles a later run of the worker.
        RemoveHandler _publicPrintingControlWorker.DoWork, AddressOf _PublicPrintingControlWorker_DoWork
        RemoveHandler _publicPrintingControlWorker.RunWorkerCompleted, AddressOf _PublicPrintingControlWorker_RunWorkerCompleted
    End Sub

    Private Sub DepartmentComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDepartments.SelectedIndexChanged
        ' Instruments are queried only after loading, and only for a department value above 0; any
        ' other case leaves an empty instrument list.
        If Not _isLoading AndAlso ComboBoxDepartments.SelectedValue > 0 Then
            Dim instrumentService = New InstrumentService(SqlConnectionstring)
            ' Filters to the selected department only, and to non-document items.
            Dim instrumentCriteria = New InstrumentCriteria With {.DepartmentFilters = New List(Of Integer) From {ComboBoxDepartments.SelectedValue}, _
                                                                  .OnlyNonDocumentItems = True}
            Dim instruments = instrumentService.GetInstrumentsForSelection(instrumentCriteria)
            ComboBoxInstruments.DataSource = instruments
            ComboBoxInstruments.DisplayMember = "DisplayText"
            ComboBoxInstruments.ValueMember = "Value"
        Else
            ' An empty list is bound with the same display and value members, so the box stays
            ' consistent with the loaded case.
            ComboBoxInstruments.DataSource = New List(Of StandardComboBoxItem)()
            ComboBoxInstruments.DisplayMember = "DisplayText"
            ComboBoxInstruments.ValueMember = "Value"
        End If
    End Sub


#End Region

#Region "Methods"

    Public Sub Save()
        ' Nothing is stored while the options have not been loaded.
        If ComboBoxDepartments.DataSource Is Nothing Then Return
        Dim service As New PublicPrintingService(SqlConnectionString)
        ' A missing selection is saved as 0, for both department and instrument.
        Dim departmentId As Integer = If(ComboBoxDepartments.SelectedValue Is Nothing, 0, ComboBoxDepartments.SelectedValue)
        Dim instrumentId As Integer = If(ComboBoxInstruments.SelectedValue Is Nothing, 0, ComboBoxInstruments.SelectedValue)
        ' The historical index instrument has no box on this page: it keeps its stored value.
        Dim historicalIndexInstrumentId As Integer = CInt(Val(AppOptions.GetOption("public_printing_hi_instrument")))
        service.SavePublicPrintingOptions(departmentId, instrumentId, historicalIndexInstrumentId, CurrentUser.UserName)
    End Sub

#End Region


End Class
End Namespace
