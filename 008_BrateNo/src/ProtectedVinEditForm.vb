' Provides a dialog for creating or editing a protected VIN record. CurrentProtectedVin moves
' values between the domain object and the controls, IsValid and isVINValid check the input, and
' the OK handler saves through MyRepo's ProtectedVinProvider. For an edit, the caller sets
' CurrentProtectedVin and CurrentMode before showing the form. _cancelClose carries OK's verdict
' to FormClosing.
Imports CSA.Titles
Imports CSA.Titles.Data
Imports System.Data.Linq

Namespace BrateNo
Public Class ProtectedVinEditForm

    Public Enum FormMode
        [New]
        Edit
    End Enum

    ''' <summary>
    ''' Set by the OK handler when validation is rejected; FormClosing cancels that close and then
    ''' clears the flag, so one rejection blocks only one close.
    ''' </summary>
    Private _cancelClose As Boolean
    Public Property CurrentMode As FormMode = FormMode.New

    Public Property MyRepo As Repository
    Private _currentProtectedVin As CSA.Titles.Domain.ProtectedVin

    Public Property CurrentProtectedVin As CSA.Titles.Domain.ProtectedVin
        Get
            ' Each read copies the controls into the object, so the result reflects the screen. A
            ' missing record is first created with stamps at now and the current user's ID.
            ' DateStamp and UserID never come from the controls.
            If _currentProtectedVin Is Nothing Then
                _currentProtectedVin = New CSA.Titles.Domain.ProtectedVin
                _currentProtectedVin.DateStamp = Now
                _currentProtectedVin.StartDate = Now
                _currentProtectedVin.UserID = CurrentUser.UserID
            End If
            _currentProtectedVin.VIN = VinTextBox.Text
            _currentProtectedVin.StartDate = StartDatePicker.Date
            _currentProtectedVin.ExpirationDate = ExpirationDatePicker.Date
            _currentProtectedVin.Reason = ReasonTextBox.Text
            Return _currentProtectedVin
        End Get
        Set(value As CSA.Titles.Domain.ProtectedVin)
            _currentProtectedVin = value
            VinTextBox.Text = _currentProtectedVin.VIN
            StartDatePicker.Date = _currentProtectedVin.StartDate
            ExpirationDatePicker.Date = _currentProtectedVin.ExpirationDate
            ReasonTextBox.Text = _currentProtectedVin.Reason
            StampDatePicker.Date = _currentProtectedVin.DateStamp


        End Set

    End Property


    ''' <summary>
    ''' With no warnings it returns True. Otherwise it shows the list and returns True only if the
    ''' user closes it with OK, so a flagged entry can still be saved.
    ''' </summary>
    Private Function IsValid() As Boolean

        Dim errList As New frmWarnList
        Dim result As Boolean = True

        If VinTextBox.Text.Trim = "" Then
            errList.AddWarning("Please enter a VIN.", True, -1)
            result = False
        ElseIf Not isVINValid(VinTextBox.Text) Then
            errList.AddWarning("VIN is not valid.", False, -1)
            result = False
        End If

        If ExpirationDatePicker.Text = "" Then
            errList.AddWarning("Please enter an expiration date.", True, -1)
            result = False
        End If


        If result Then
            Return result
        Else
            Using errList
                Return errList.ShowDialog(Me) = Windows.Forms.DialogResult.OK
            End Using

        End If

    End Function

    ''' <summary>
    ''' Each character maps to a number: letters through letItr, digits to themselves, and anything
    ''' else, such as I, O or Q, to 0. The number is multiplied by its position's weight, and the
    ''' sum is taken mod 11. Input that is empty or not exactly 17 characters is False.
    ''' </summary>
    Private Function isVINValid(VIN As String) As Boolean
        Dim letItr As New Hashtable
        letItr.Add("A", 1)
        letItr.Add("B", 2)
        letItr.Add("C", 3)
        letItr.Add("D", 4)
        letItr.Add("E", 5)
        letItr.Add("F", 6)
        letItr.Add("G", 7)
        letItr.Add("H", 8)
        letItr.Add("J", 1)
        letItr.Add("K", 2)
        letItr.Add("L", 3)
        letItr.Add("M", 4)
        letItr.Add("N", 5)
        letItr.Add("P", 7)
        letItr.Add("R", 9)
        letItr.Add("S", 2)
        letItr.Add("T", 3)
        letItr.Add("U", 4)
        letItr.Add("V", 5)
        letItr.Add("W", 6)
        letItr.Add("X", 7)
        letItr.Add("Y", 8)
        letItr.Add("Z", 9)
        Dim initDBWeightings As New Hashtable
        initDBWeightings.Add(1, 8)
        initDBWeightings.Add(2, 7)
        initDBWeightings.Add(3, 6)
        initDBWeightings.Add(4, 5)
        initDBWeightings.Add(5, 4)
        initDBWeightings.Add(6, 3)
        initDBWeightings.Add(7, 2)
        initDBWeightings.Add(8, 10)
        ' Position 9 has weight 0, so the check character never affects the sum.
        initDBWeightings.Add(9, 0)
        initDBWeightings.Add(10, 9)
        initDBWeightings.Add(11, 8)
        initDBWeightings.Add(12, 7)
        initDBWeightings.Add(13, 6)
        initDBWeightings.Add(14, 5)
        initDBWeightings.Add(15, 4)
        initDBWeightings.Add(16, 3)
        initDBWeightings.Add(17, 2)

        Dim result As Boolean = False
        If (Not String.IsNullOrEmpty(VIN)) AndAlso VIN.Length = 17 Then
            Dim sum As Integer = 0
            Dim c As Char
            Dim s As String
            Dim n As Integer
            For i As Integer = 1 To 17
                c = VIN(i - 1)
                s = c.ToString.ToUpper()
                n = 0
                If letItr.ContainsKey(s) Then
                    n = CInt(letItr(s))
                ElseIf IsNumeric(s) Then
                    n = CInt(Val(s))
                Else
                    n = 0
                End If
                ' For example, a lower-case a in position 1 becomes A, maps to 1 and adds 1 × 8 =
                ' 8.
                sum = CInt(sum + (n * initDBWeightings(i)))
            Next

            ' A sum of 351 gives 351 Mod 11 = 10, written X; m never exceeds 10, so only that
            ' value is replaced.
            Dim m As Integer = sum Mod 11
            Dim strM As String = m.ToString.Replace("10", "X")

            ' The check character is upper-cased before it is compared.
            result = CStr(VIN(8)).ToUpper() = strM
        End If

        Return result
    End Function

    ''' <summary>
    ''' On New, DateStamp is reset just before Add. The getter leaves DateStamp alone, so the second
    ''' read keeps it.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If IsValid() Then
            If CurrentMode = FormMode.Edit Then
                MyRepo.ProtectedVinProvider.Update(CurrentProtectedVin)
            Else
                CurrentProtectedVin.DateStamp = Now
                MyRepo.ProtectedVinProvider.Add(CurrentProtectedVin)
            End If
            _cancelClose = False
        Else
            _cancelClose = True
        End If


    End Sub

    Private Sub ProtectedVinEditForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = _cancelClose
        _cancelClose = False
    End Sub

    Private Sub ProtectedVinEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only New is forced here. For an edit, CurrentMode stays as the caller set it, so Edit
        ' must be set explicitly or OK adds instead of updating.
        If _currentProtectedVin Is Nothing Then
            CurrentMode = FormMode.[New]
            UserTextBox.Text = CurrentUser.FullName
            StampDatePicker.Date = Now
            StartDatePicker.Date = Now
        Else
            VinTextBox.Text = CurrentProtectedVin.VIN
            StartDatePicker.Date = CurrentProtectedVin.StartDate
            ExpirationDatePicker.Date = CurrentProtectedVin.ExpirationDate
            ReasonTextBox.Text = CurrentProtectedVin.Reason
            StampDatePicker.Date = CurrentProtectedVin.DateStamp

            Using dc As New ServerDataDC
                ' FirstOrDefault gives Nothing when no user has the stored ID, leaving the box
                ' blank.
                Dim usr = (From u As User In dc.Users
                           Where u.UserID = CurrentProtectedVin.UserID
                           Select u.FullName).FirstOrDefault

                UserTextBox.Text = If(usr IsNot Nothing, usr, "")
            End Using
        End If




    End Sub

    ''' <summary>
    ''' Clears any pending rejection so a close via Cancel is not blocked.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _cancelClose = False
    End Sub

End Class
End Namespace
