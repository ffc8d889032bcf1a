' Acts as a designer extender that adds a Boolean FormStateOptions property to controls and keeps
' each control's flag in a hashtable keyed by the control. The designer reads and writes that flag
' through the Get/Set pair named after the provided property. SetState then walks the stored
' controls and, for those flagged True, enables, disables or makes them read-only to match the
' requested state. Read-only and its reversal affect only text boxes.
Imports System.ComponentModel
Namespace BrateNo
<ProvideProperty("FormStateOptions", GetType(Control))>
<System.Drawing.ToolboxBitmapAttribute(GetType(FormStateManager), "FormStateManager.ico")>
Public Class FormStateManager
    Inherits Component
    Implements IExtenderProvider
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Maps each control to its boxed Boolean flag; a control that was never set is absent and
    ''' reads back as False.
    ''' </summary>
    Private formStateOptions As New Hashtable

#Region "Component Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

#End Region
    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        If TypeOf extendee Is Control And Not TypeOf extendee Is FormStateManager Then
            Return True
        End If
        Return False
    End Function

    <DefaultValueAttribute(False)>
    Public Function GetFormStateOptions(ByVal ctrl As Control) As Boolean
        Return CBool(formStateOptions.Item(ctrl))
    End Function

    Public Sub SetFormStateOptions(ByVal ctrl As Control, ByVal value As Boolean)
        formStateOptions.Item(ctrl) = value
    End Sub

    Public Sub SetState(ByVal state As FormControlStates)
        ' Only controls that have been passed to SetFormStateOptions appear here, including ones
        ' set back to False, which the value check skips.
        For Each key As Control In formStateOptions.Keys
            Dim value As Boolean = CBool(formStateOptions.Item(key))
            If value Then

                Select Case state
                    Case FormControlStates.Normal
                        key.Enabled = True
                        If TypeOf key Is TextBox Then
                            DirectCast(key, TextBox).ReadOnly = False
                        End If

                    Case FormControlStates.Disabled
                        key.Enabled = False

                    ' ReadOnly leaves Enabled as it is, so a control disabled earlier stays
                    ' disabled, and controls that are not text boxes are unchanged.
                    Case FormControlStates.[ReadOnly]
                        If TypeOf key Is TextBox Then
                            DirectCast(key, TextBox).ReadOnly = True
                        End If

                End Select
            End If
        Next
    End Sub
End Class
End Namespace
