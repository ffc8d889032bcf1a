' Lists eVendor records from the ServerDataDC LINQ to SQL context in a list view and lets users
' with the edit right add, edit and delete them. Each operation opens its own short-lived context,
' submits its change, then calls LoadVendors to rebuild the list. Each list item's Tag carries its
' eVendor with ePackages loaded eagerly, so the selection handler can decide whether delete is
' allowed after the load's context is gone. The access check runs once and is cached.
Imports BrateNo.Extensions
Imports BrateNo.ServerDataDocument
Imports System.Data.Linq

Namespace BrateNo
Public Class eRecordingManageVendorsForm

    ''' <summary>
    ''' Stays Nothing until first read; HasAccess then asks CurrentUser once and keeps the answer
    ''' for later reads.
    ''' </summary>
    Private _hasAccess As Boolean? = Nothing
    Private Property HasAccess As Boolean?
        Get
            If Not _hasAccess.HasValue Then
                _hasAccess = CurrentUser.HasRights("eRecording_AllowEditEVendors")
            End If
            Return _hasAccess
        End Get
        Set(ByVal value As Boolean?)
            _hasAccess = value
        End Set
    End Property

    Public Sub LoadVendors()
        VendorListView.Items.Clear()
        Dim context = New ServerDataDC()
        Dim options = New DataLoadOptions()
        ' Eager-loads packages so that ePackages.Count in the selection handler still works after
        ' this context is disposed below.
        options.LoadWith(Of eVendor)(Function(x) x.ePackages)
        context.LoadOptions = options
        Dim vendors = (From ev In context.eVendors Select ev).ToList()
        For Each v In vendors
            Dim lstItem = New ListViewItem()
            lstItem.Text = v.VendorName
            lstItem.SubItems.Add(v.VendorCode)
            lstItem.SubItems.Add(v.PaymentType)
            lstItem.SubItems.Add(v.Username)
            ' The selection, edit and delete handlers read the entity back from Tag.
            lstItem.Tag = v
            VendorListView.Items.Add(lstItem)
        Next
        context.Dispose()
    End Sub

    Private Sub VendorListView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        EditVendor()
    End Sub

    Private Sub VendorListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VendorListView.SelectedIndexChanged
        If VendorListView.SelectedItems.Count > 0 Then
            EditButton.Enabled = HasAccess
            ' A vendor with any packages cannot be deleted, even with access; for example, 0
            ' packages with HasAccess True enables Delete, while 2 packages disables it.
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

    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        Dim vendorForm As New eRecordingVendorEditorForm()
        ' The handler is attached only while the modal dialog is open and is removed afterwards,
        ' so the disposed dialog keeps no reference back to this form.
        AddHandler vendorForm.VendorSelected, AddressOf Me.VendorSelected
        vendorForm.ShowDialog(Me)
        RemoveHandler vendorForm.VendorSelected, AddressOf Me.VendorSelected
        vendorForm.Dispose()
    End Sub

    ''' <summary>
    ''' Called from the editor for a new vendor; inserts it in a fresh context, then rebuilds the
    ''' list.
    ''' </summary>
    Private Sub VendorSelected(ByRef newVendor As eVendor)
        Dim context = New ServerDataDC()
        context.eVendors.InsertOnSubmit(newVendor)
        context.SubmitChanges()
        LoadVendors()
        context.Dispose()
    End Sub

    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditButton.Click
        EditVendor()
    End Sub

    Private Sub EditVendor()
        If (VendorListView.SelectedItems.Count > 0) Then
            Dim context = New ServerDataDC()
            Dim vendor = CType(VendorListView.SelectedItems(0).Tag, eVendor)
            ' The editor gets the tagged entity itself, and its fields are read after OK.
            Dim vendorForm = New eRecordingVendorEditorForm(vendor)
            Try
            If vendorForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Reloads the row by ID in this context, because the tagged entity came from the
                ' disposed load context; the edited values are copied over field by field.
                With context.eVendors.Where(Function(v) v.eVendorID = vendor.eVendorID).First()
                    .VendorName = vendor.VendorName
                    .VendorCode = vendor.VendorCode
                    .PaymentType = vendor.PaymentType
                    .CustomerID = vendor.CustomerID
                    .Username = vendor.Username
                    .Password = vendor.Password
                End With
                context.SubmitChanges()
                LoadVendors()
            End If
            Finally
            vendorForm.Close()
            vendorForm.Dispose()
            context.Dispose()
            End Try
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        Dim context = New ServerDataDC()
        Try
        Dim vendor = CType(VendorListView.SelectedItems(0).Tag, eVendor)
        Dim selectedVendor = context.eVendors.Where(Function(v) v.eVendorID = vendor.eVendorID).First
        context.eVendors.DeleteOnSubmit(selectedVendor)
        context.SubmitChanges()
        Finally
        context.Dispose()
        End Try
        ' Runs after the Finally block, so the list is rebuilt only if the delete did not throw.
        LoadVendors()
    End Sub


    Private Sub eRecordingEVendorControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Skips rights checks and data access inside the designer.
        If Me.DesignMode Then
            Return
        End If
        AddButton.Enabled = HasAccess
        EditButton.Enabled = False
        DeleteButton.Enabled = False
        If HasAccess Then
            ' Double-click editing is wired up only for users with access.
            AddHandler VendorListView.DoubleClick, AddressOf VendorListView_DoubleClick
        End If
        LoadVendors()
    End Sub
End Class
End Namespace
