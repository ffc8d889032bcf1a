' Shows every e-vendor in a list view and lets users with the eRecording_AllowEditEVendors right
' add, edit and delete them. LoadVendors fills the list from a short-lived data context and stores
' each vendor entity in its item's Tag, which the selection, edit and delete handlers read.
' Because that context is disposed, each write opens a new context, inserts the vendor or
' re-fetches its row by eVendorID, submits, and reloads the list. HasAccess caches the rights
' check and decides which buttons and the double-click handler are enabled.
Namespace BrateNo
Public Class eRecordingEVendorControl

    ''' <summary>
    ''' Looks up the right once and caches it in _hasAccess; setting it to Nothing forces a fresh
    ''' lookup on the next read.
    ''' </summary>
    Private Property HasAccess() As Boolean?
        Get
            If _hasAccess Is Nothing Then
                _hasAccess = CurrentUser.HasRights("eRecording_AllowEditEVendors")
            End If
            Return _hasAccess
        End Get
        Set(ByVal value As Boolean?)
            _hasAccess = value
        End Set
    End Property

    Private _hasAccess As Boolean? = Nothing

    Public Sub LoadVendors()
        VendorListView.Items.Clear()
        Dim dc As New ServerDataDC()

        Dim loadOptions As New System.Data.Linq.DataLoadOptions()
        ' Packages are loaded eagerly because the context is disposed at the end of this method,
        ' while SelectedIndexChanged later reads ePackages.Count from the Tag.
        loadOptions.LoadWith(Of eVendor)(Function(x) x.ePackages)
        dc.LoadOptions = loadOptions

        Dim vendorList = (From ev In dc.eVendors Select ev).ToList()
        For Each ev As eVendor In vendorList
            Dim listItem As New ListViewItem()
            listItem.Text = ev.VendorName
            listItem.SubItems.Add(ev.VendorCode)
            listItem.SubItems.Add(ev.PaymentType)
            listItem.SubItems.Add(ev.Username)
            listItem.Tag = ev
            VendorListView.Items.Add(listItem)
        Next
        dc.Dispose()
    End Sub

    Private Sub VendorListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditVendor()
    End Sub

    Private Sub VendorListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendorListView.SelectedIndexChanged
        If VendorListView.SelectedItems.Count > 0 Then
            EditButton.Enabled = HasAccess
            ' A vendor with any packages can't be deleted even with the right; a vendor with 2
            ' packages leaves Delete disabled.
            If (CType(VendorListView.SelectedItems(0).Tag, eVendor).ePackages.Count = 0) Then
                DeleteButton.Enabled = HasAccess
            Else
                DeleteButton.Enabled = False
            End If
        Else
            EditButton.Enabled = False
            DeleteButton.Enabled = False
        End If
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim vendorEditor As New eRecordingVendorEditorForm
        ' The handler is attached only while this dialog is open, so VendorSelected inserts only
        ' vendors chosen in it.
        AddHandler vendorEditor.VendorSelected, AddressOf VendorSelected
        vendorEditor.ShowDialog(Me)
        RemoveHandler vendorEditor.VendorSelected, AddressOf VendorSelected
        vendorEditor.Dispose()
    End Sub

    Private Sub VendorSelected(ByRef newVendor As eVendor)
        Dim dc As New ServerDataDC()
        dc.eVendors.InsertOnSubmit(newVendor)
        ' The new vendor is saved through its own context, then the list reloads so the Tags hold
        ' freshly loaded entities.
        dc.SubmitChanges()
        LoadVendors()
        dc.Dispose()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        EditVendor()
    End Sub

    Private Sub EditVendor()
        If VendorListView.SelectedItems.Count > 0 Then
            Dim selectedVendor As eVendor = CType(VendorListView.SelectedItems(0).Tag, eVendor)
            Dim dc As New ServerDataDC()
            Dim editorDialog As New eRecordingVendorEditorForm(selectedVendor)
            If editorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The tagged vendor belongs to a disposed context, so its fields are copied onto a
                ' row re-fetched by ID and saved through this one; First throws if that row no
                ' longer exists.
                Dim updateVendor As eVendor = dc.eVendors.First(Function(v) v.eVendorID = selectedVendor.eVendorID)
                updateVendor.VendorName = selectedVendor.VendorName
                updateVendor.VendorCode = selectedVendor.VendorCode
                updateVendor.PaymentType = selectedVendor.PaymentType
                updateVendor.CustomerID = selectedVendor.CustomerID
                updateVendor.Username = selectedVendor.Username
                updateVendor.Password = selectedVendor.Password
                dc.SubmitChanges()
                LoadVendors()
            End If
            editorDialog.Close()
            editorDialog.Dispose()
            dc.Dispose()
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim dc As New ServerDataDC()
        ' Assumes a selection exists; Delete is enabled only while a vendor without packages is
        ' selected.
        Dim selectedVendor As eVendor = CType(VendorListView.SelectedItems(0).Tag, eVendor)
        Dim deleteVendor As eVendor = dc.eVendors.First(Function(v) v.eVendorID = selectedVendor.eVendorID)
        dc.eVendors.DeleteOnSubmit(deleteVendor)
        dc.SubmitChanges()
        dc.Dispose()
        LoadVendors()
    End Sub

    Private Sub eRecordingEVendorControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddButton.Enabled = HasAccess
        EditButton.Enabled = False
        DeleteButton.Enabled = False
        If HasAccess = True Then
            ' Double-click editing is wired only for users with the right, so others can't open
            ' the editor this way.
            AddHandler VendorListView.DoubleClick, AddressOf VendorListView_DoubleClick
        End If
    End Sub

End Class
End Namespace
