' A dashboard widget that shows up to two shortcut panels: one opens a new marriage license form
' and the other opens document search. Each panel appears only when its configuration checkbox is
' ticked. The checkboxes back the serializable properties, and setting either property refreshes
' panel visibility through _LoadCitizenLinks. Switching between the configuration and user views
' swaps the two panels and the document height, while the _original fields hold the last confirmed
' checkbox states so that Cancel can restore them. Marriage license access is checked once, in the
' constructor, and gates that panel regardless of its checkbox.
Imports BrateNo.Forms
Imports BrateNo.Forms.Marriage
Imports BrateNo.Common.Core
Imports BrateNo.Common.Events

Namespace BrateNo.Controls.Widgets
Public Class CitizenActivitiesWidget
    Inherits Core.AWidget

    ''' <summary>
    ''' Baseline checkbox states, captured on load and on every return to the user view; Cancel
    ''' copies them back.
    ''' </summary>
    Private _originalShowApplyForMarriageLicense As Boolean
    Private _originalShowDocumentSearch As Boolean
    ''' <summary>
    ''' Result of the "ML" license check; it stays False until the constructor's check sets it.
    ''' </summary>
    Private _marriageAccess As Boolean

    ''' <summary>
    ''' Restoring this from a saved layout also re-runs _LoadCitizenLinks, so the panels match the
    ''' restored value.
    ''' </summary>
    <DevExpress.Utils.Serializing.XtraSerializableProperty(DevExpress.Utils.Serializing.XtraSerializationVisibility.Visible)> _
    Public Property AllowApplyForMarriageLicense() As Boolean
        Get
            Return CheckBoxApplyForMarriageLicense.Checked
        End Get
        Set(ByVal value As Boolean)
            CheckBoxApplyForMarriageLicense.Checked = value
            _LoadCitizenLinks()
        End Set
    End Property
    <DevExpress.Utils.Serializing.XtraSerializableProperty(DevExpress.Utils.Serializing.XtraSerializationVisibility.Visible)> _
    Public Property AllowDocumentSearch() As Boolean
        Get
            Return CheckBoxDocumentSearch.Checked
        End Get
        Set(ByVal value As Boolean)
            CheckBoxDocumentSearch.Checked = value
            _LoadCitizenLinks()
        End Set
    End Property

    Public Sub New(ByVal loadData As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' The widget starts at display height; ShowConfiguration enlarges it to
        ' ConfigureViewHeight.
        ConfigureViewHeight = 250
        DisplayViewHeight = 130
        AllowResize = True
        Caption = "Citizen Activities"
        ControlType = BrateNo.Common.Enums.WidgetControls.Widget
        Size = New Size(Me.Size.Width, DisplayViewHeight)

        ConfigureSecurityKey = "current_dash_config"

        PanelView.Anchor = AnchorStyles.None
        PanelConfiguration.Anchor = AnchorStyles.None
        PanelView.Dock = DockStyle.Fill
        PanelConfiguration.Dock = DockStyle.Fill
        ' Runs after setup so that, without the license, the marriage checkbox is cleared and
        ' hidden before the widget is first shown.
        _CheckAccessAndSetConfigurationChecboxesVisibility()
    End Sub
    Public Overrides ReadOnly Property ShowConfigOnAddNew() As Boolean
        Get
            ' True only when neither shortcut is enabled, so a widget with both boxes unchecked
            ' opens in configuration.
            Return CheckBoxDocumentSearch.Checked = False AndAlso CheckBoxApplyForMarriageLicense.Checked = False
        End Get
    End Property
    Public Overrides Sub ShowConfiguration()
        Size = New Size(Me.Size.Width, ConfigureViewHeight)
        If WidgetDocument IsNot Nothing Then
            ' Keeps the current, possibly user-resized, height so ShowUserView can put it back,
            ' and locks resizing while configuring.
            DisplayViewHeight = WidgetDocument.Height
            WidgetDocument.Height = ConfigureViewHeight
            WidgetDocument.Properties.AllowResize = DevExpress.Utils.DefaultBoolean.False
        End If
        PanelConfiguration.Visible = True
        PanelView.Visible = False
    End Sub

    Public Overrides Sub ShowUserView()
        If WidgetDocument IsNot Nothing Then
            WidgetDocument.Height = DisplayViewHeight
            SetAllowResizeDocument()
        End If
        ' Whatever is checked now becomes the new baseline for Cancel, including right after Save.
        _SetOriginalValues()
        PanelView.Visible = True
        PanelConfiguration.Visible = False
    End Sub

    Private Sub ApplyForMarriageLicenseButton_Click(sender As Object, e As EventArgs) Handles ApplyForMarriageLicenseButton.Click
        Dim newMarriageLicenseForm As New frmMarriageLicense(True, True)
        AddNewMarriageLicense(newMarriageLicenseForm, ParentForm.MdiParent)
    End Sub

    Private Sub SearchDocumentsButton_Click(sender As Object, e As EventArgs) Handles SearchDocumentsButton.Click
        OpenDocumentSearchForm()
    End Sub

    Private Sub CitizenActivitiesWidget_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _LoadCitizenLinks()
        _SetOriginalValues()
    End Sub

    Private Sub SimpleButtonCancel_Click(sender As Object, e As EventArgs) Handles SimpleButtonCancel.Click
        ' Only the checkboxes revert; the panels keep the visibility set by the last load or save,
        ' because ShowUserView does not call _LoadCitizenLinks.
        CheckBoxApplyForMarriageLicense.Checked = _originalShowApplyForMarriageLicense
        CheckBoxDocumentSearch.Checked = _originalShowDocumentSearch
        ShowUserView()
    End Sub

    Private Sub SimpleButtonSave_Click(sender As Object, e As EventArgs) Handles SimpleButtonSave.Click
        _LoadCitizenLinks()
        ShowUserView()
        ' Notifies subscribers of WidgetSerializablePropertiesSaved after the view has been
        ' updated.
        AlbeTecModule.BrateNoEventAggregator.GetEvent(Of WidgetSerializablePropertiesSaved).Publish(0)
    End Sub

    Private Sub _CheckAccessAndSetConfigurationChecboxesVisibility()
        Dim newUtilService As New Services.UtilitiesService(SqlConnectionString)
        ' The license lookup uses the shared connection's data source and database.
        _marriageAccess = newUtilService.IsLicensedFor("ML", SharedConnection.DataSource, SharedConnection.Database)
        If _marriageAccess = False Then
            CheckBoxApplyForMarriageLicense.Checked = False
            CheckBoxApplyForMarriageLicense.Visible = False
            _LoadCitizenLinks()
        End If
    End Sub
    Private Sub _LoadCitizenLinks()
        PanelDocumentSearch.Visible = CheckBoxDocumentSearch.Checked
        ' Requires both the checkbox and access, so setting AllowApplyForMarriageLicense to True
        ' without the license still leaves the panel hidden.
        PanelApplyForMarriageLicense.Visible = CheckBoxApplyForMarriageLicense.Checked AndAlso _marriageAccess
    End Sub

    Private Sub _SetOriginalValues()
        _originalShowApplyForMarriageLicense = CheckBoxApplyForMarriageLicense.Checked
        _originalShowDocumentSearch = CheckBoxDocumentSearch.Checked
    End Sub


End Class
End Namespace
