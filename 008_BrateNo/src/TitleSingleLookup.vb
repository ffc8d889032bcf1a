' Lets a user add or edit one record of a title lookup table (body type, brand, color, make, model
' or odometer flag) in a single dialog, with the table chosen by the DataUpdate string. Before the
' form loads, the caller sets DataUpdate, EditMode, the record in Obj when editing, and the
' existing codes in Codes. Load then shapes the controls for that table and remembers the starting
' code. Clicking OK runs UpdateLookup, which validates through IsFormValid, copies the text boxes
' into a new or existing domain object and hands it to the matching repository collection; the
' dialog stays open only when validation fails and the user does not override it.
Namespace BrateNo
Public Class TitleSingleLookup

    ''' <summary>
    ''' Set by UpdateLookup when validation fails and is not overridden; it alone decides whether
    ''' the dialog stays open after OK.
    ''' </summary>
    Dim bWarn As Boolean
    Private _dataUpdate As String
    Private _editMode As Boolean
    ''' <summary>
    ''' In edit mode, the record being edited; UpdateLookup assigns it to the domain type that
    ''' matches DataUpdate, so the record's type and DataUpdate must agree or the assignment throws
    ''' an InvalidCastException.
    ''' </summary>
    Private _obj As Object
    Private _repo As CSA.Titles.Data.Repository
    ''' <summary>
    ''' Code shown when the form loaded in edit mode; CodeHasChanged compares against it so an
    ''' unchanged code is not reported as a duplicate of its own record.
    ''' </summary>
    Private _originalCode As String
    ''' <summary>
    ''' Existing codes for the current table, searched by IsFormValid whenever the code box is
    ''' non-empty and changed, so it must be filled before OK is pressed.
    ''' </summary>
    Private _codes As List(Of String)


    Public Property DataUpdate() As String
        Get
            Return _dataUpdate
        End Get
        Set(ByVal value As String)
            _dataUpdate = value
        End Set
    End Property

    Public Property EditMode() As Boolean
        Get
            Return _editMode
        End Get
        Set(ByVal value As Boolean)
            _editMode = value
        End Set
    End Property

    Public Property Obj() As Object
        Get
            Return _obj
        End Get
        Set(ByVal value As Object)
            _obj = value
        End Set
    End Property

    ''' <summary>
    ''' Created on first read unless the caller injects one; later reads reuse the same instance.
    ''' </summary>
    Public Property Repo() As CSA.Titles.Data.Repository
        Get
            If _repo Is Nothing Then
                _repo = New CSA.Titles.Data.Repository
            End If
            Return _repo
        End Get
        Set(ByVal value As CSA.Titles.Data.Repository)
            _repo = value
        End Set
    End Property

    Public Property Codes() As List(Of String)
        Get
            Return _codes
        End Get
        Set(ByVal value As List(Of String))
            _codes = value
        End Set
    End Property

    ''' <summary>
    ''' SetControlStatus runs first, so DataUpdate must already be set when the form loads.
    ''' </summary>
    Private Sub TitleSingleLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetControlStatus()
        ' The shared connection is opened only once, using the current server and database, before
        ' any repository call can run.
        If Not CSA.Titles.DataManager.ConnectionInitialized Then
            CSA.Titles.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
        End If

        'set the original code value
        If _editMode Then
            ' Captured at load time, so the caller must fill txtCode before the form is shown;
            ' otherwise the empty text becomes the original and any entered code counts as
            ' changed.
            _originalCode = txtCode.Text
        End If
    End Sub


    ''' <summary>
    ''' Each table follows the same pattern: validate, then either build a new object and call
    ''' AddNew, or copy the fields onto the object in Obj and call Update.
    ''' </summary>
    Public Sub UpdateLookup()

        ' Cleared on every attempt so a warning from an earlier click does not keep the dialog
        ' open.
        bWarn = False

        'perform edit lookup for
        Select Case _dataUpdate
            Case "Body"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Body
                        Dim InsertBody As New CSA.Titles.Domain.TitleBodyType
                        With InsertBody
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                            ' Only body types carry the VIN check flag, matching chkVinCheck being
                            ' shown only for Body.
                            .UseVINCheck = chkVinCheck.Checked
                        End With
                        Repo.BodyTypes.AddNew(InsertBody)
                    Else
                        'update Body
                        Dim UpdateBody As CSA.Titles.Domain.TitleBodyType
                        ' The existing object is changed in place and then passed to Update.
                        UpdateBody = _obj
                        With UpdateBody
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                            .UseVINCheck = chkVinCheck.Checked
                        End With
                        Repo.BodyTypes.Update(UpdateBody)
                    End If
                Else
                    bWarn = True
                End If
            Case "Brand"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Brand
                        Dim InsertBrand As New CSA.Titles.Domain.TitleBrand
                        With InsertBrand

                            ' Brand codes are integers: empty text gives 0, and other text gives
                            ' its leading number via Val, so "12abc" becomes 12 and "12.6" becomes
                            ' 13 after CInt rounds.
                            .Code = CInt(If(Not String.IsNullOrEmpty(txtCode.Text), Val(txtCode.Text & String.Empty), 0))
                            ' Alpha is saved only for brands, the one table whose alpha fields
                            ' SetControlStatus makes visible.
                            .Alpha = txtAlpha.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Brands.AddNew(InsertBrand)
                    Else
                        'update Brand
                        Dim UpdateBrand As CSA.Titles.Domain.TitleBrand
                        UpdateBrand = _obj
                        With UpdateBrand
                            ' Numeric text converts as it is; as on insert, other text gives
                            ' its leading digits or 0, for example after the numeric warning
                            ' was overridden.
                            .Code = CInt(If(IsNumeric(txtCode.Text), txtCode.Text, Val(txtCode.Text & String.Empty)))
                            .Name = txtName.Text
                            .Alpha = txtAlpha.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Brands.Update(UpdateBrand)
                    End If
                Else
                    bWarn = True
                End If
            Case "Color"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Color
                        Dim InsertColor As New CSA.Titles.Domain.TitleColor
                        With InsertColor
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Colors.AddNew(InsertColor)
                    Else
                        'update Color
                        Dim UpdateColor As CSA.Titles.Domain.TitleColor
                        UpdateColor = _obj
                        With UpdateColor
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Colors.Update(UpdateColor)
                    End If
                Else
                    bWarn = True
                End If
            Case "Make"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Make
                        Dim InsertMake As New CSA.Titles.Domain.TitleMake
                        With InsertMake
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Makes.AddNew(InsertMake)
                    Else
                        'update Make
                        Dim UpdateMake As CSA.Titles.Domain.TitleMake
                        UpdateMake = _obj
                        With UpdateMake
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Makes.Update(UpdateMake)
                    End If
                Else
                    bWarn = True
                End If
            Case "Model"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Model
                        Dim InsertModel As New CSA.Titles.Domain.TitleModel
                        With InsertModel
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Models.AddNew(InsertModel)
                    Else
                        'update Model
                        Dim UpdateModel As CSA.Titles.Domain.TitleModel
                        UpdateModel = _obj
                        With UpdateModel
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.Models.Update(UpdateModel)
                    End If
                Else
                    bWarn = True
                End If
            Case "Odometer Flag"
                If IsFormValid() Then
                    If _editMode = False Then
                        'create and insert new Odometer
                        Dim InsertOFlag As New CSA.Titles.Domain.TitleOdometerFlag
                        With InsertOFlag
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.OdometerFlags.AddNew(InsertOFlag)
                    Else
                        'update Odometer
                        Dim UpdateOFlag As CSA.Titles.Domain.TitleOdometerFlag
                        UpdateOFlag = _obj
                        With UpdateOFlag
                            .Code = txtCode.Text
                            .Name = txtName.Text
                            .Active = chkActive.Checked
                        End With
                        Repo.OdometerFlags.Update(UpdateOFlag)
                    End If
                Else
                    bWarn = True
                End If
            ' An unknown DataUpdate saves nothing and leaves bWarn False, so the form simply
            ' closes.
            Case Else
        End Select

        If bWarn Then
            ' Setting the form's DialogResult to None keeps a modally shown form open so the user
            ' can correct the entries.
            DialogResult = Windows.Forms.DialogResult.None
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sizes the code box, sets length limits and shows or hides the alpha and VIN check controls
    ''' for the table in DataUpdate; an unknown value leaves the designer layout as it is.
    ''' </summary>
    Public Sub SetControlStatus()
        Select Case _dataUpdate
            Case "Body"
                txtCode.Width = 217
                txtCode.MaxLength = 5
                txtName.MaxLength = 30
                lblAlpha.Visible = False
                txtAlpha.Visible = False
                ' Only this case sets chkVinCheck; the other cases leave its visibility as the
                ' designer set it.
                chkVinCheck.Visible = True
            Case "Brand"
                ' Brand uses a narrower code box so the alpha label and box fit beside it.
                txtCode.Width = 133
                txtCode.MaxLength = 20
                txtName.MaxLength = 30
                lblAlpha.Visible = True
                txtAlpha.Visible = True
            Case "Color"
                txtCode.Width = 217
                txtCode.MaxLength = 5
                txtName.MaxLength = 30
                lblAlpha.Visible = False
                txtAlpha.Visible = False
            Case "Make"
                txtCode.Width = 217
                txtCode.MaxLength = 5
                txtName.MaxLength = 30
                lblAlpha.Visible = False
                txtAlpha.Visible = False
            Case "Model"
                txtCode.Width = 217
                txtCode.MaxLength = 5
                ' Model names allow 40 characters, while every other table allows 30.
                txtName.MaxLength = 40
                lblAlpha.Visible = False
                txtAlpha.Visible = False
            Case "Odometer Flag"
                txtCode.Width = 217
                ' Odometer flag codes are limited to two characters.
                txtCode.MaxLength = 2
                txtName.MaxLength = 30
                lblAlpha.Visible = False
                txtAlpha.Visible = False
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Collects every problem for the current table into one warning list and shows it once;
    ''' returns True when there are no problems or when the user accepts the warnings with OK.
    ''' </summary>
    Public Function IsFormValid() As Boolean
        Dim _isValid As Boolean = True
        Dim frmWL As New frmWarnList
        Dim bCodeInUse As Boolean = False

        'check to see if the code has been changed from the original
        'so we can check it against the codes on file in the database
        'because the user did modify the code and has that as an active filter/search in add modify and they then search for a code
        'and that code is already in use for a given record then a duplicate warning and the original record for editing will both be in the grid.
        'this can cause a lot of confusion for the user. 
        'but if we load the available codes and then check the codes against it to see if they are already used
        'then we can warn the user before ever trying to save resulting in a successful edit and save.

        If Not String.IsNullOrEmpty(txtCode.Text) AndAlso CodeHasChanged() Then

            ' Matching ignores case, so "ab" is reported as in use when "AB" is in the list. An
            ' unchanged code in edit mode is skipped so the record is not flagged against itself.
            For Each itm In _codes
                If itm.ToUpper = txtCode.Text.ToUpper Then
                    bCodeInUse = True
                    Exit For
                End If
            Next
        End If


        Select Case _dataUpdate
            Case "Body"
                If txtCode.Text = "" Then
                    frmWL.AddWarning("Please enter a code", True, -1)
                    _isValid = False
                ElseIf bCodeInUse = True Then
                    frmWL.AddWarning("Body code is already in use. Please choose another.", True, -1)
                    _isValid = False
                End If
            Case "Brand"
                ' For brands, an empty code and a non-numeric code give the same message, and a
                ' non-numeric code that is also in the list gets both warnings.
                If Not txtCode.Text = "" Then
                    If Not IsNumeric(txtCode.Text) Then
                        frmWL.AddWarning("Please enter a number in the code field", True, -1)
                        _isValid = False
                    End If
                    If bCodeInUse = True Then
                        frmWL.AddWarning("Brand code is already in use. Please choose another.", True, -1)
                        _isValid = False
                    End If
                Else
                    frmWL.AddWarning("Please enter a number in the code field", True, -1)
                    _isValid = False
                End If
                ' Brand also requires both the alpha code and the name.
                If txtAlpha.Text = "" Then
                    frmWL.AddWarning("Please enter an Alpha Code", True, -1)
                    _isValid = False
                End If
                If txtName.Text = "" Then
                    frmWL.AddWarning("Please enter a name", True, -1)
                    _isValid = False
                End If

            ' Color requires a code and a name, and the code must not already be in use.
            Case "Color"
                If txtCode.Text = "" Then
                    frmWL.AddWarning("Please enter a code", True, -1)
                    _isValid = False
                ElseIf bCodeInUse = True Then
                    frmWL.AddWarning("Color code is already in use. Please choose another.", True, -1)
                    _isValid = False
                End If
                If txtName.Text = "" Then
                    frmWL.AddWarning("Please enter a name", True, -1)
                    _isValid = False
                End If
            ' Make checks only for a duplicate code; an empty code or empty name passes.
            Case "Make"
                If Not txtCode.Text = "" Then
                    If bCodeInUse = True Then
                        frmWL.AddWarning("Make code is already in use. Please choose another.", True, -1)
                        _isValid = False
                    End If
                End If
            ' Model requires a code and a name, and the code must not already be in use.
            Case "Model"
                If txtCode.Text = "" Then
                    frmWL.AddWarning("Please enter a code", True, -1)
                    _isValid = False
                ElseIf bCodeInUse = True Then
                    frmWL.AddWarning("Model code is already in use. Please choose another.", True, -1)
                    _isValid = False
                End If
                If txtName.Text = "" Then
                    frmWL.AddWarning("Please enter a name", True, -1)
                    _isValid = False
                End If
            ' Odometer flag requires a code and a name, and the code must not already be in use.
            Case "Odometer Flag"
                If txtCode.Text = "" Then
                    frmWL.AddWarning("Please enter a code", True, -1)
                    _isValid = False
                ElseIf bCodeInUse = True Then
                    frmWL.AddWarning("Code is already in use. Please choose another.", True, -1)
                    _isValid = False
                End If
                If txtName.Text = "" Then
                    frmWL.AddWarning("Please enter a name", True, -1)
                    _isValid = False
                End If
            ' An unknown DataUpdate adds no warnings, so the form counts as valid.
            Case Else


        End Select

        'if any of the selections failed for empty and or invalid entries
        'then show the form with the collect warnings and all is 
        'performed by setting the boolean value for the form
        If _isValid = False Then
            ' Pressing OK on the warning list overrides the checks, and UpdateLookup then saves
            ' the entries as typed; any other result keeps the form invalid.
            If frmWL.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                _isValid = True
            End If
        End If


        ' A form shown with ShowDialog is not disposed when it closes, so the warning list is
        ' disposed here whether or not it was shown.
        frmWL.Dispose()

        'return function value
        Return _isValid
    End Function

    ''' <summary>
    ''' True means IsFormValid must search Codes for the entered code.
    ''' </summary>
    Public Function CodeHasChanged() As Boolean
        'if not edit mode then the code is always being added newly
        If Not EditMode Then
            ' A new record has no original code, so every code entered in add mode is checked.
            Return True
        End If

        'not adding code logic 
        'then compare the original code to the one currently entered.
        Return Not (_originalCode = txtCode.Text)
    End Function

    ''' <summary>
    ''' OK only triggers UpdateLookup, which decides whether the dialog closes.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        UpdateLookup()
    End Sub

End Class
End Namespace
