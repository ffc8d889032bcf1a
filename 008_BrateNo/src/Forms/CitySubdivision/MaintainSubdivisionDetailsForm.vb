' Edits a subdivision's name, code, jurisdiction and township, range and section fields in a
' dialog that closes on OK only after validation passes. The constructor flag chooses which owner
' window holds the existing subdivisions to check against. Load takes whatever the fields hold
' when the form opens as the original values. Validation rejects a blank name, then looks for the
' new name or code among the owner's entries, skipping any field left unchanged. Finally it asks
' the user to confirm a rename.
Imports BrateNo

Imports BrateNo.Common.Entities
Imports System.Data.SqlClient
Imports BrateNoUtilities
Imports System.Data.OleDb

Namespace BrateNo.Forms.CitySubdivision
Public Class MaintainSubdivisionDetailsForm
    ''' <summary>
    ''' Load fills these. A name or code equal to them skips the duplicate check, so saving a
    ''' subdivision without renaming it does not collide with itself.
    ''' </summary>
    Private _originalName As String
    Private _originalCode As String
    ''' <summary>
    ''' Names the city whose child nodes are searched on the city-and-subdivision path. It is
    ''' matched without regard to case.
    ''' </summary>
    Private _parentCity As String
    ''' <summary>
    ''' Set once, in the constructor. It picks which helper _ValidateEntry calls.
    ''' </summary>
    Private ReadOnly _subdivisionsOnlyForm As Boolean

    ''' <summary>
    ''' Holds CInt of the combo's selected value. The blank first item has no value, so it becomes
    ''' 0.
    ''' </summary>
    Private _originalJurisdiction As Integer

    Public Sub New(ByVal comingFromSubdivisionOnlyForm As Boolean, ByVal parentCity As String)
        InitializeComponent()
        _subdivisionsOnlyForm = comingFromSubdivisionOnlyForm
        _parentCity = parentCity
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' The dialog stays open when validation fails, because DialogResult is set only when
    ''' _ValidateEntry returns True.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If _ValidateEntry() Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub frmSubdivisionDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        _originalName = txtSubName.Text
        _originalCode = txtSubCode.Text
        _originalJurisdiction = CInt(cboJurisdictionCode.SelectedValue)

        ' With use_str set to yes, section takes the leftmost position and first tab stop,
        ' followed by township and then range. Otherwise the order is township, range, section.
        ' Both branches reuse the same three slots: 12/15, 86/89 and 160/163.
        If AppOptions.GetOption("use_str") = "yes" Then : Label3.Left = 86 : Label3.TabIndex = 6 : txtTwp.Left = 89 : txtTwp.TabIndex = 7
            Label4.Left = 160 : Label4.TabIndex = 8 : txtRge.Left = 163 : txtRge.TabIndex = 9
            Label5.Left = 12 : Label5.TabIndex = 4 : txtSec.Left = 15 : txtSec.TabIndex = 5
        Else : Label3.Left = 12 : Label3.TabIndex = 4 : txtTwp.Left = 15 : txtTwp.TabIndex = 5
            Label4.Left = 86 : Label4.TabIndex = 6 : txtRge.Left = 89 : txtRge.TabIndex = 7
            Label5.Left = 160 : Label5.TabIndex = 8 : txtSec.Left = 163 : txtSec.TabIndex = 9
        End If
    End Sub

    Private Function _ValidateEntry() As Boolean
        Dim name As String = txtSubName.Text
        Dim code As String = txtSubCode.Text
        Dim codeExists As Boolean
        Dim nameExists As Boolean

        If txtSubName.Text = "" Then
            MessageBox.Show("Please enter a subdivision name.", "Subdivision name missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Each helper returns the name flag and sets codeExists through its ByRef argument. Both
        ' flags start as False.
        If _subdivisionsOnlyForm Then
            ' We're on the Subdivision Only form.
            nameExists = _ValidateFromSubdivisionsOnlyForm(name, code, nameExists, codeExists)
        Else
            ' We're not on the Subdivision Only form.
            nameExists = _ValidateFromCityAndSubdivisionsForm(name, code, nameExists, codeExists)
        End If

        If nameExists Then
            System.Windows.Forms.MessageBox.Show("Subdivision already exists.", "Subdivision name in use", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            txtSubName.Focus()
            Return False
        End If

        If codeExists Then
            System.Windows.Forms.MessageBox.Show("Subdivision code already exists.", "Subdivision code in use", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            txtSubCode.Focus()
            Return False
        End If

        ' The prompt appears only when the form opened with a name that now differs. The <>
        ' comparison is case-sensitive, so changing only the letter case also asks for
        ' confirmation.
        If (_originalName <> "") And (txtSubName.Text <> _originalName) Then
            Dim m As MsgBoxResult = MessageBox.Show("Changes to this subdivision name will be reflected on all documents that reference it." & System.Environment.NewLine & System.Environment.NewLine & "Would you like to continue with these changes?", "Change Subdivision Name", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If m = vbNo Then
                txtSubName.SelectAll()
                txtSubName.Focus()
                Return False
            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' Searches only the children of the city node matching _parentCity and compares each node's
    ''' SubdivisionEntity tag without regard to case. Nodes without that tag are skipped. A blank or
    ''' whitespace code is never reported as a duplicate.
    ''' </summary>
    Private Function _ValidateFromCityAndSubdivisionsForm(ByVal subdivisionName As String, ByVal subdivisionCode As String, ByVal nameExists As Boolean, ByRef codeExists As Boolean) As Boolean
        ' Shown over the management window in the main window, the dialog is owned by the main
        ' window, whose active window is the management window.
        Dim frmCities As MaintainCitiesAndSubdivisionsForm = If(TryCast(Owner, MaintainCitiesAndSubdivisionsForm), DirectCast(Owner.ActiveMdiChild, MaintainCitiesAndSubdivisionsForm))

        For Each city As TreeNode In frmCities.TreeViewCitiesAndSubdivisions.Nodes
            If city.Text.Equals(_parentCity, StringComparison.OrdinalIgnoreCase) Then
                For Each subdiv As TreeNode In city.Nodes
                    Dim subdivision As SubdivisionEntity = TryCast(subdiv.Tag, SubdivisionEntity)
                    If subdivision IsNot Nothing Then

                        ' Because this test ignores case, a rename that only changes letter case
                        ' skips the name check.
                        If Not subdivisionName.Equals(_originalName, StringComparison.OrdinalIgnoreCase) Then
                            If subdivision.Name.Equals(subdivisionName, StringComparison.OrdinalIgnoreCase) Then nameExists = True
                        End If
                        If (subdivisionCode = _originalCode) = False And Not String.IsNullOrWhiteSpace(subdivisionCode) Then
                            ' A stored subdivision that has no code never matches.
                            If If(subdivision.Code IsNot Nothing, subdivision.Code.Equals(subdivisionCode, StringComparison.OrdinalIgnoreCase), False) Then
                                codeExists = True
                            End If
                        End If
                    End If
                Next
            End If
        Next

        Return nameExists
    End Function


    ''' <summary>
    ''' Checks the owner's list view, where the item text is the name and sub-item 1 is the code.
    ''' Unlike the tree-view path, comparisons here are exact and case-sensitive, and only an empty
    ''' code is skipped, not whitespace. Example: entering "oak" when "Oak" is listed passes here
    ''' but fails on the other path.
    ''' </summary>
    Private Function _ValidateFromSubdivisionsOnlyForm(ByVal subdivisionName As String, ByVal subdivisionCode As String, ByVal nameExists As Boolean, ByRef codeExists As Boolean) As Boolean
        Dim frmSubdivisions As frmSubdivisions = CType(Owner, frmSubdivisions)

        For Each subDiv As ListViewItem In frmSubdivisions.lvwSubdivs.Items
            If subdivisionName <> _originalName Then
                If subDiv.Text = subdivisionName Then nameExists = True
            End If
            If (subdivisionCode = _originalCode) = False And subdivisionCode <> "" Then
                If subDiv.SubItems(1).Text = subdivisionCode Then codeExists = True
            End If
        Next
        Return nameExists
    End Function

    ''' <summary>
    ''' Call this before the form loads, so that Load records the bound jurisdiction as the
    ''' original.
    ''' </summary>
    Public Sub LoadJurisdictions()

        Dim conLocal As New OleDbConnection
        Dim cmdLocal As New OleDbCommand
        Dim drLocal As OleDbDataReader
        Dim colJurisdictions As New Collection

        ' The blank item's value is Nothing, so leaving it selected gives 0 in Load.
        colJurisdictions.Add(New NameValuePair("", Nothing)) 'Add a blank option at the beginning of the list 

        conLocal.ConnectionString = DBConStr
        conLocal.Open()
        cmdLocal.Connection = conLocal

        cmdLocal.CommandText = "SELECT * FROM Jurisdictions ORDER BY JurisdictionName"
        drLocal = cmdLocal.ExecuteReader

        While drLocal.Read
            ' Each item displays the code with the name in brackets. Items are ordered by
            ' jurisdiction name, and the value is the jurisdiction ID converted to a string.
            colJurisdictions.Add(New NameValuePair(drLocal("JurisdictionCode") & " [" & drLocal("JurisdictionName") & "]", CStr(drLocal("JurisdictionID"))))
        End While
        drLocal.Close()

        cboJurisdictionCode.DisplayMember = "Name"
        cboJurisdictionCode.ValueMember = "Value"
        cboJurisdictionCode.DataSource = colJurisdictions
        cmdLocal.Dispose()
        conLocal.Close()
        conLocal.Dispose()
    End Sub

End Class
End Namespace
