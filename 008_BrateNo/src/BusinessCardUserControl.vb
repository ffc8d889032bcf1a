' A user control that shows one business registration owner's name, phone and address fields and
' builds an owner object back from them. LoadOwner copies CurrentOwner into the fields, or blanks
' them, while _loadingOwner is set. The shared change handler uses that flag to tell loading apart
' from typing. Typing into an empty control creates an owner and raises OwnerAdded. GetOwner
' writes the fields back into CurrentOwner and returns Nothing when everything is blank.
Namespace BrateNo
Public Class BusinessCardUserControl

#Region " Declarations "

    Public Property OwnerID As Integer
    
    Public Property CurrentOwner As BusinessRegistrationOwner

    Public Event OwnerAdded(ByRef owner As BusinessRegistrationOwner)

    ''' <summary>
    ''' True only inside LoadOwner, so text changes caused by filling the fields do not create a new
    ''' owner.
    ''' </summary>
    Private _loadingOwner As Boolean

#End Region

#Region "Load"

    Public Sub LoadOwner(ByVal owner As BusinessRegistrationOwner)
        CurrentOwner = owner
        LoadOwner()
    End Sub

    Public Sub LoadOwner()
        _loadingOwner = True
        If CurrentOwner Is Nothing Then
            FirstNameTextBox.Text = ""
            LastNameTextBox.Text = ""
            PhoneTextBox.Text = ""
            AddressTextBox.Text = ""
            CityTextBox.Text = ""
            StateComboBox.Text = ""
            ZipTextBox.Text = ""
            ' OwnerID 0 means no stored owner; GetOwner counts 0 as blank.
            OwnerID = 0
        Else
            FirstNameTextBox.Text = CurrentOwner.OwnerFirstName
            LastNameTextBox.Text = CurrentOwner.OwnerLastName
            PhoneTextBox.Text = CurrentOwner.OwnerPhone

            AddressTextBox.Text = CurrentOwner.OwnerAddress
            CityTextBox.Text = CurrentOwner.OwnerCity
            StateComboBox.Text = CurrentOwner.OwnerState
            ZipTextBox.Text = CurrentOwner.OwnerZip
            OwnerID = CurrentOwner.BusinessRegistrationOwnerID
        End If
        _loadingOwner = False
    End Sub

    Public Sub ClearControl()
        CurrentOwner = Nothing
        LoadOwner()
    End Sub

    Public Function GetOwner() As BusinessRegistrationOwner

        ' "(   )    -" is what the phone box holds when nothing is typed, so it counts as empty
        ' here.
        If FirstNameTextBox.Text = "" And LastNameTextBox.Text = "" And PhoneTextBox.Text = "(   )    -" And AddressTextBox.Text = "" And _
                            CityTextBox.Text = "" And StateComboBox.Text = "" And ZipTextBox.Text = "" And _
                            OwnerID = 0 Then

            Return Nothing
        End If

        ' An existing owner is updated in place, so any reference the caller already holds sees
        ' the new values.
        If CurrentOwner Is Nothing Then
            CurrentOwner = New BusinessRegistrationOwner
        End If

        CurrentOwner.OwnerFirstName = FirstNameTextBox.Text
        CurrentOwner.OwnerLastName = LastNameTextBox.Text

        CurrentOwner.OwnerAddress = AddressTextBox.Text
        CurrentOwner.OwnerCity = CityTextBox.Text
        CurrentOwner.OwnerState = StateComboBox.Text
        ' OwnerState takes the displayed text, while the abbreviation comes from the combo box's
        ' SelectedValue.
        CurrentOwner.AbbreviatedState = CStr(StateComboBox.SelectedValue)
        CurrentOwner.OwnerZip = ZipTextBox.Text

        ' The empty phone mask is stored as "" rather than as its punctuation.
        CurrentOwner.OwnerPhone = If(PhoneTextBox.Text = "(   )    -", "", PhoneTextBox.Text)

        CurrentOwner.BusinessRegistrationOwnerID = OwnerID

        Return CurrentOwner
    End Function

#End Region

#Region "Events"
    Private Sub ZipTextBox_TextChanged(sender As Object, e As EventArgs) Handles ZipTextBox.TextChanged


        ' Runs only at exactly five characters and only when the city is blank, so a city the user
        ' typed is kept.
        If ZipTextBox.TextLength = 5 Then
            If CityTextBox.Text = "" Then

                Dim citySt As EnumsAndStructs.CityState = modMain.GetCityStateFromZip(ZipTextBox.Text)
                CityTextBox.Text = citySt.City
                StateComboBox.SelectedValue = If(citySt.State Is Nothing, "", citySt.State)

            End If
        End If

    End Sub

    ''' <summary>
    ''' ZipTextBox is not in this list, so typing only a zip does not create an owner.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles LastNameTextBox.TextChanged, FirstNameTextBox.TextChanged, AddressTextBox.TextChanged, CityTextBox.TextChanged, PhoneTextBox.TextChanged, StateComboBox.TextChanged

        If CurrentOwner Is Nothing AndAlso Not _loadingOwner Then
            CurrentOwner = New BusinessRegistrationOwner
            ' Raised once per new owner, since CurrentOwner is no longer Nothing afterwards.
            RaiseEvent OwnerAdded(CurrentOwner)
        End If

    End Sub

    Private Sub BusinessCardUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddressTextBox.BringToFront()
    End Sub

#End Region

End Class
End Namespace
