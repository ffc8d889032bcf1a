' Enables, disables, checks or unchecks the controls on a form according to a list of Handle
' entries. FindControlsOnParentForm must be called first: it walks the control tree and appends
' each descendant to a flat list, which Execute then scans. Execute matches controls to entries by
' Name, so controls sharing a name get the same treatment, and a control with no matching entry is
' enabled and, if a CheckBox, unchecked.
Imports System.Windows.Forms

Namespace BrateNo
''' <summary>
''' Helper Class to recursively iterate through controls including Child controls to disable and enable controls 
''' </summary>
''' <remarks></remarks>
Public Class ControlHandler

#Region "Private attibutes"

    ''' <summary>
    ''' Filled by iterateControls and never cleared, so calling FindControlsOnParentForm twice adds
    ''' each control again.
    ''' </summary>
    Private _parentFormControls As New List(Of Control)

#End Region

#Region "Public Methods and Properties"

    ''' <summary>
    ''' Control of parentform
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ParentFormsControls() As List(Of Control)
        Get
            Return _parentFormControls
        End Get
    End Property

    ''' <summary>
    ''' This function takes in the Parentform and iterates trough any control contained in
    ''' </summary>
    ''' <param name="parentForm"></param>
    ''' <remarks></remarks>
    Public Sub FindControlsOnParentForm(ByVal parentForm As Control)
        ' The form itself is not added, only its descendants.
        iterateControls(parentForm)
    End Sub

    ''' <summary>
    ''' Iterates through Controls, it stores all Conrols in _parentForm
    ''' </summary>
    ''' <param name="child"></param>
    ''' <remarks></remarks>
    Private Sub iterateControls(ByVal child As Control)
        ' Each child is added before its own children, so a panel precedes the controls inside it.
        For Each subchild As Control In child.Controls
            Me._parentFormControls.Add(subchild)

            iterateControls(subchild)
        Next

    End Sub

    Public Sub Execute(ByVal controlsToDisable As List(Of Handle))
        For Each ctl As Control In _parentFormControls
            ' Lookup is by Name, not by reference; Find returns the first entry whose control name
            ' equals ctl.Name, or Nothing.
            Dim handle As Handle = controlsToDisable.Find(Function(control) control.Item.Name = ctl.Name)
            If handle IsNot Nothing Then
                ' The checked states only affect CheckBox and RadioButton and do nothing for other
                ' types; Disabled applies to any control.
                Select Case handle.Type
                    Case ControlState.Disabled
                        ctl.Enabled = False
                    Case ControlState.UncheckedDisabled
                        If TypeOf (ctl) Is System.Windows.Forms.CheckBox Then
                            Dim cont As System.Windows.Forms.CheckBox = CType(ctl, System.Windows.Forms.CheckBox)
                            cont.Enabled = False
                            cont.Checked = False
                        ElseIf TypeOf (ctl) Is System.Windows.Forms.RadioButton Then
                            Dim cont As System.Windows.Forms.RadioButton = CType(ctl, System.Windows.Forms.RadioButton)
                            cont.Checked = False
                            cont.Enabled = False
                        End If
                    ' Checked also re-enables the control.
                    Case ControlState.Checked
                        If TypeOf (ctl) Is System.Windows.Forms.CheckBox Then
                            Dim cont As System.Windows.Forms.CheckBox = CType(ctl, System.Windows.Forms.CheckBox)
                            cont.Enabled = True
                            cont.Checked = True
                        ElseIf TypeOf (ctl) Is System.Windows.Forms.RadioButton Then
                            Dim cont As System.Windows.Forms.RadioButton = CType(ctl, System.Windows.Forms.RadioButton)
                            cont.Checked = True
                            cont.Enabled = True
                        End If
                    Case ControlState.CheckedDisabled
                        If TypeOf (ctl) Is System.Windows.Forms.CheckBox Then
                            Dim cont As System.Windows.Forms.CheckBox = CType(ctl, System.Windows.Forms.CheckBox)
                            cont.Enabled = False
                            cont.Checked = True
                        ElseIf TypeOf (ctl) Is System.Windows.Forms.RadioButton Then
                            Dim cont As System.Windows.Forms.RadioButton = CType(ctl, System.Windows.Forms.RadioButton)
                            cont.Checked = True
                            cont.Enabled = False
                        End If

                    ' A state outside the four handled values throws, so controls later in the
                    ' list are left untouched.
                    Case Else
                        Throw New ApplicationException("A control was found but it was not identified correctly in the ControlHandler")
                End Select

            Else
                ' Unlisted controls are reset: enabled, and a CheckBox is unchecked, while a
                ' RadioButton keeps its Checked value.
                ctl.Enabled = True
                If TypeOf (ctl) Is System.Windows.Forms.CheckBox Then
                    Dim cont As System.Windows.Forms.CheckBox = CType(ctl, System.Windows.Forms.CheckBox)
                    cont.Checked = False
                End If
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
