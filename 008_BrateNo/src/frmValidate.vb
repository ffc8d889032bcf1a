Namespace BrateNo
Public Class frmValidate
#Region "Properties"
    ''' <summary>
    '''   Gets or sets New Value
    ''' </summary>
    Friend Property NewValue() As String
        Get
            Return mNewValue
        End Get
        Set(ByVal value As String)
            mNewValue = value
        End Set
    End Property
    Dim mNewValue As String
    ''' <summary>
    ''' Gets or sets Orignal Value
    ''' </summary>
    Friend Property OldValue() As String
        Get
            Return mOldValue
        End Get
        Set(ByVal value As String)
            mOldValue = value
        End Set
    End Property
    Dim mOldValue As String
    ''' <summary>
    ''' Gets selected value
    ''' </summary>
    Friend ReadOnly Property SelectedValue() As String
        Get
            Return mSelected
        End Get
    End Property
    Dim mSelected As String
    ''' <summary>
    ''' Gets flag inidicating if the user elected to override the value
    ''' </summary>
    Friend ReadOnly Property Override() As Boolean
        Get
            Return mOverride
        End Get
    End Property
    Dim mOverride As Boolean
#End Region
    ''' <summary>
    ''' Put focus on cancel button
    ''' </summary>
    Private Sub frmValidate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so Enter or Space on the focused button cancels rather
        ' than choosing a value.
        btnCancel.Focus()
    End Sub
    ''' <summary>
    ''' Handle special keys
    ''' </summary>
    Private Sub frmValidate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see Alt+N and Alt+O even while a button has focus.
        If e.Alt And e.KeyCode = Keys.N Then
            UseNewValue()
        ElseIf e.Alt And e.KeyCode = Keys.O Then
            UseOriginalValue()
        End If
    End Sub
    ''' <summary>
    ''' Load selection values
    ''' </summary>
    Private Sub frmValidate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnUseOriginal.Text = "Use &original value:" + Environment.NewLine + CorrectLongText(mOldValue)
        btnUseNew.Text = "Use &new value:" + Environment.NewLine + CorrectLongText(mNewValue)
    End Sub
    ''' <summary>
    ''' Add line break to long values so that it wrappers the text box
    ''' </summary>
    Private Function CorrectLongText(ByVal original As String) As String
        ' Values of 35 characters or fewer stay on one line. Nothing throws here, so both values
        ' must be set before the form loads.
        If original.Length <= 35 Then Return original
        Dim part1, part2, part3 As String
        part1 = "" : part2 = "" : part3 = ""
        If original.Substring(0, 35).Contains(" ") Then
            ' Break after the last space within the first 35 characters, keeping the space on the
            ' first line. For example, a 50-character value whose last early space is at index 20
            ' gives lines of 21 and 29 characters.
            part1 = original.Substring(0, original.Substring(0, 35).LastIndexOf(" ") + 1)
            part2 = original.Substring(part1.Length)
        Else
            ' With no space to break on, cut hard at 35 characters.
            part1 = original.Substring(0, 35)
            part2 = original.Substring(35)
        End If
        ' At most three lines are produced, and the third line is never shortened, however long.
        If part2.Length > 35 Then
            original = part2
            If original.Substring(0, 35).Contains(" ") Then
                part2 = original.Substring(0, original.Substring(0, 35).LastIndexOf(" ") + 1)
                part3 = original.Substring(part2.Length)
            Else
                part2 = original.Substring(0, 35)
                part3 = original.Substring(35)
            End If
        End If
        Return part1 + Environment.NewLine + part2 + If(part3 = "", "", (Environment.NewLine + part3))
    End Function
    ''' <summary>
    ''' Cancel clicked
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel does not touch Override, so callers should check DialogResult rather than
        ' SelectedValue.
        mSelected = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Set selection to new value and close
    ''' </summary>
    Public Sub UseNewValue()
        mOverride = True
        mSelected = mNewValue
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Set selection to old value and close
    ''' </summary>
    Public Sub UseOriginalValue()
        mOverride = False
        mSelected = mOldValue
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnUseOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseOriginal.Click
        UseOriginalValue()
    End Sub
    Private Sub btnUseNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseNew.Click
        UseNewValue()
    End Sub
End Class
End Namespace
