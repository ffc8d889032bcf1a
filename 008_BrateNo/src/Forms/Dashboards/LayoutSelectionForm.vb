Namespace BrateNo.Forms.Dashboards
Public Class LayoutSelectionForm
    Public Property SelectedLayout As AlbeTec.Enums.WidgetLayouts
        Set(value As AlbeTec.Enums.WidgetLayouts)
            If value = AlbeTec.Enums.WidgetLayouts.SingleStack Then
                SingleStackRadioButton.Checked = True
            ElseIf value = AlbeTec.Enums.WidgetLayouts.DualColumn Then
                TwoColumnRadioButton.Checked = True
            ElseIf value = AlbeTec.Enums.WidgetLayouts.WideLeft Then
                WideLeftRadioButton.Checked = True
            ElseIf value = AlbeTec.Enums.WidgetLayouts.WideRight Then
                WideRightRadioButton.Checked = True
            ElseIf value = AlbeTec.Enums.WidgetLayouts.ThreeColumn Then
                RadioButtonThreeColumn.Checked = True
            Else
                ' Values outside the five layouts fall back to two columns, matching the getter's
                ' default.
                TwoColumnRadioButton.Checked = True
            End If
        End Set
        Get
            If SingleStackRadioButton.Checked Then
                Return AlbeTec.Enums.WidgetLayouts.SingleStack
            End If
            If TwoColumnRadioButton.Checked Then
                Return AlbeTec.Enums.WidgetLayouts.DualColumn
            End If
            If WideLeftRadioButton.Checked Then
                Return AlbeTec.Enums.WidgetLayouts.WideLeft
            End If
            If WideRightRadioButton.Checked Then
                Return AlbeTec.Enums.WidgetLayouts.WideRight
            End If
            If RadioButtonThreeColumn.Checked Then
                Return AlbeTec.Enums.WidgetLayouts.ThreeColumn
            End If
            Return AlbeTec.Enums.WidgetLayouts.DualColumn
        End Get
    End Property
    Sub New(ByVal layout As AlbeTec.Enums.WidgetLayouts)
        InitializeComponent()
        ' InitializeComponent must run first; setting Checked here also fires CheckedChanged,
        ' which paints the initial highlight.
        SelectedLayout = layout
    End Sub
    ''' <summary>
    ''' Leaves every button unchecked, so SelectedLayout reads DualColumn until one is picked.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub LayoutRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SingleStackRadioButton.CheckedChanged, TwoColumnRadioButton.CheckedChanged, WideLeftRadioButton.CheckedChanged, WideRightRadioButton.CheckedChanged, RadioButtonThreeColumn.CheckedChanged
        Dim rb As RadioButton = sender
        ' Checking one button unchecks the others on the form, so this also runs for the one
        ' losing selection and turns it white.
        If rb.Checked Then
            rb.BackColor = Color.LightSteelBlue
        Else
            rb.BackColor = Color.White
        End If
    End Sub
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' The designer gives this button DialogResult Cancel, so the caller sees Cancel.
        Me.Close()
    End Sub
End Class
End Namespace
