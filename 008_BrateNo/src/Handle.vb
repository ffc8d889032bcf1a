' Pairs a control with the state ControlHandler applies to it; the one-argument constructor picks
' UncheckedDisabled for a CheckBox and Disabled otherwise.
Namespace BrateNo
Public Class Handle
    Public Item As Windows.Forms.Control
    Public Type As ControlState
    Public Sub New(ByVal cntrl As Windows.Forms.Control)
        Me.Item = cntrl
        If TypeOf (cntrl) Is Windows.Forms.CheckBox Then
            Me.Type = ControlState.UncheckedDisabled
        Else
            Me.Type = ControlState.Disabled
        End If

    End Sub

    Public Sub New(ByVal cntrl As Windows.Forms.Control, ByVal type As ControlState)
        Me.Item = cntrl
        Me.Type = type
    End Sub


End Class


End Namespace
