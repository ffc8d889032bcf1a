' Lets the user pick one of five widget layouts with radio buttons and reports the choice through
' SelectedLayout. A caller can preselect a layout through the constructor, show the form, and read
' SelectedLayout once DialogResult is OK. The checked button is the form's only state.
Namespace BrateNo.Forms.Dashboards
Public Class LayoutSelectionForm
    ''' <summary>
    ''' The setter maps each layout to its button and checks the two-column button for any other
    ''' value. The getter mirrors this and returns DoubleFull when no button is checked.
    ''' </summary>
    Public Property SelectedLayout As BrateNo.Common.Enums.WidgetLayouts
        Set(value As BrateNo.Common.Enums.WidgetLayouts)
            If value = BrateNo.Common.Enums.WidgetLayouts.SingleFull Then
                SingleStackRadioButton.Checked = True
            ElseIf value = BrateNo.Common.Enums.WidgetLayouts.DoubleFull Then
                TwoColumnRadioButton.Checked = True
            ElseIf value = BrateNo.Common.Enums.WidgetLayouts.WideLeft Then
                WideLeftRadioButton.Checked = True
            ElseIf value = BrateNo.Common.Enums.WidgetLayouts.WideRight Then
                WideRightRadioButton.Checked = True
            ElseIf value = BrateNo.Common.Enums.WidgetLayouts.ThreeColumn Then
                RadioButtonThreeColumn.Checked = True
            Else
                TwoColumnRadioButton.Checked = True
            End If
        End Set
        Get
            If SingleStackRadioButton.Checked Then
                Return BrateNo.Common.Enums.WidgetLayouts.SingleFull
            End If
            If TwoColumnRadioButton.Checked Then
                Return BrateNo.Common.Enums.WidgetLayouts.DoubleFull
            End If
            If WideLeftRadioButton.Checked Then
                Return BrateNo.Common.Enums.WidgetLayouts.WideLeft
            End If
            If WideRightRadioButton.Checked Then
                Return BrateNo.Common.Enums.WidgetLayouts.WideRight
            End If
            If RadioButtonThreeColumn.Checked Then
                Return BrateNo.Common.Enums.WidgetLayouts.ThreeColumn
            End If
            Return BrateNo.Common.Enums.WidgetLayouts.DoubleFull
        End Get
    End Property
    ''' <summary>
    ''' InitializeComponent must run first, because the SelectedLayout setter uses the radio buttons
    ''' it creates.
    ''' </summary>
    Sub New(ByVal layout As BrateNo.Common.Enums.WidgetLayouts)
        InitializeComponent()
        SelectedLayout = layout
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' One handler serves all five buttons. Unchecking a button also raises CheckedChanged, so the
    ''' old selection turns white again.
    ''' </summary>
    Private Sub LayoutRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SingleStackRadioButton.CheckedChanged, TwoColumnRadioButton.CheckedChanged, WideLeftRadioButton.CheckedChanged, WideRightRadioButton.CheckedChanged, RadioButtonThreeColumn.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            rb.BackColor = Color.LightSteelBlue
        Else
            rb.BackColor = Color.White
        End If
    End Sub
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Only this button sets OK, so callers can tell confirmation from cancellation.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
