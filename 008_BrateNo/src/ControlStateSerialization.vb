' Saves and restores the values of a registered set of controls as one text string. AddControl
' registers controls in order; GetState writes each supported control as Name=value, joined by
' "|", and SetState splits that text and assigns each value to every registered control of the
' same name. Types are chosen by TypeName, so only the exact listed classes are handled and a
' derived class falls to the do-nothing branch.
Imports System.Windows.Forms

Namespace BrateNo
Friend Class ControlStateSerialization

    ''' <summary>
    ''' VB Collection of registered controls in AddControl order; the same control may be added
    ''' twice.
    ''' </summary>
    Private col As New Collection

    Friend Sub AddControl(ByRef c As Control)
        col.Add(c)
    End Sub

    Friend Function GetState() As String
        Dim res As String = ""
        For Each c As System.Windows.Forms.Control In col
            ' A separator is added before each entry once res is non-empty, even when the control
            ' adds nothing, so an unsupported control between two others gives "a=1||b=2";
            ' SetState skips the empty segment.
            If res <> "" Then res &= "|"
            Select Case TypeName(c)
                Case "CheckBox"
                    Dim c1 As System.Windows.Forms.CheckBox = DirectCast(c, System.Windows.Forms.CheckBox)
                    ' Booleans concatenate as "True" or "False", which Convert.ToBoolean reads
                    ' back in SetState.
                    res &= c.Name & "=" & c1.Checked
                Case "RadioButton"
                    Dim c1 As System.Windows.Forms.RadioButton = DirectCast(c, System.Windows.Forms.RadioButton)
                    res &= c.Name & "=" & c1.Checked
                Case "ComboBox"
                    Dim c1 As System.Windows.Forms.ComboBox = DirectCast(c, System.Windows.Forms.ComboBox)
                    res &= c.Name & "=" & c1.Text
                Case "TextBox"
                    Dim c1 As System.Windows.Forms.TextBox = DirectCast(c, System.Windows.Forms.TextBox)
                    res &= c.Name & "=" & c1.Text
                Case "NumericUpDown"
                    Dim c1 As System.Windows.Forms.NumericUpDown = DirectCast(c, System.Windows.Forms.NumericUpDown)
                    res &= c.Name & "=" & c1.Value
                Case "TreeView"
                    Dim cTV As System.Windows.Forms.TreeView = DirectCast(c, System.Windows.Forms.TreeView)
                    If Not (cTV.SelectedNode Is Nothing) Then
                        ' Only the node's Index among its siblings is written; SetState reads it
                        ' as an index into the root Nodes collection.
                        res &= c.Name & "=" & cTV.SelectedNode.Index
                    End If
                Case "ButtonEdit"
                    Dim c1 As DevExpress.XtraEditors.ButtonEdit = DirectCast(c, DevExpress.XtraEditors.ButtonEdit)
                    res &= c.Name & "=" & c1.Text
                Case Else
                    'Not real sure what to do here.  Not sure if we ever get in this situation
                    'We may get some other situation with this.  Will see, and will update
                    'at that time.
            End Select
        Next
        Return res
    End Function

    Public Sub SetState(ByVal SerializedText As String)
        ' An empty string restores nothing and leaves every control as it is.
        If SerializedText = "" Then
            Exit Sub
        End If
        Dim splt() As String = SerializedText.Split("|")
        For Each Stateinfo As String In splt
            If Stateinfo = "" OrElse Stateinfo.IndexOf("=") < 0 Then Continue For
            ' An entry without "=", such as the remainder of a value split at "|", is skipped.
            Dim CntrlId As String = Stateinfo.Substring(0, Stateinfo.IndexOf("="))
            ' The name ends at the first "=", so a value may itself contain "=": "txtA=x=y" gives
            ' name txtA and value "x=y".
            Dim ChckdState As String = Stateinfo.Substring(Stateinfo.IndexOf("=") + 1)
            ' Every registered control with that name is updated, not just the first.
            For Each c As System.Windows.Forms.Control In col
                If c.Name = CntrlId Then
                    Dim t As String = TypeName(c)
                    If t = "CheckBox" Then
                        Dim c1 As System.Windows.Forms.CheckBox = DirectCast(c, System.Windows.Forms.CheckBox)
                        ' Convert.ToBoolean accepts "True" or "False" in any case; other text
                        ' throws a FormatException that is not caught here.
                        c1.Checked = Convert.ToBoolean(ChckdState)
                    ElseIf t = "RadioButton" Then
                        Dim c1 As System.Windows.Forms.RadioButton = DirectCast(c, System.Windows.Forms.RadioButton)
                        c1.Checked = Convert.ToBoolean(ChckdState)
                    ElseIf t = "ComboBox" Then
                        Dim c1 As System.Windows.Forms.ComboBox = DirectCast(c, System.Windows.Forms.ComboBox)
                        ' Text is set first so a value missing from the list still shows; an exact
                        ' match is also selected by index.
                        c1.Text = ChckdState
                        Dim idx As Integer = c1.FindStringExact(ChckdState)
                        If idx >= 0 Then
                            c1.SelectedIndex = idx
                        End If
                    ElseIf t = "TextBox" Then
                        Dim c1 As System.Windows.Forms.TextBox = DirectCast(c, System.Windows.Forms.TextBox)
                        c1.Text = ChckdState
                    ElseIf t = "NumericUpDown" Then
                        Dim c1 As System.Windows.Forms.NumericUpDown = DirectCast(c, System.Windows.Forms.NumericUpDown)
                        ' Val parses the leading number and gives 0 for non-numeric text; a value
                        ' outside Minimum to Maximum makes NumericUpDown throw.
                        c1.Value = Val(ChckdState)
                    ElseIf t = "TreeView" Then
                        ' Non-numeric text or an index past the root nodes is swallowed, leaving
                        ' the selection unchanged.
                        Try
                            Dim cTV As System.Windows.Forms.TreeView = DirectCast(c, System.Windows.Forms.TreeView)
                            Dim ind As Integer = CInt(ChckdState)
                            cTV.SelectedNode = cTV.Nodes(ind)
                        Catch ex As Exception
                            'Just incase we get something that is not valid.
                            'Generally just means that there is no index.
                        End Try
                    ElseIf t = "ButtonEdit" Then
                        Dim c1 As DevExpress.XtraEditors.ButtonEdit = DirectCast(c, DevExpress.XtraEditors.ButtonEdit)
                        c1.Text = ChckdState
                    Else
                        'Not real sure what to do here.  Not sure if we ever get in this situation
                        'We may get some other situation with this.  Will see, and will update
                        'at that time.
                    End If
                End If
            Next
        Next
    End Sub

End Class
End Namespace
