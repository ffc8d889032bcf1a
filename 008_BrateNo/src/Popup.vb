Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
''' <summary>
''' A drop-down that holds one control (the date picker's calendar) and opens under the control it
''' belongs to. It closes when the user clicks elsewhere or when its owner calls Close.
''' </summary>
Public Class Popup
    Inherits ToolStripDropDown

    Private ReadOnly _content As Control
    Private ReadOnly _owner As Control

    Public Event DropDown As EventHandler
    Public Event DropDownClosed As EventHandler

    Public Sub New(ByVal content As Control, ByVal owner As Control)
        _content = content
        _owner = owner
        Me.AutoSize = False
        Me.Padding = Padding.Empty
        Me.Margin = Padding.Empty
        Dim host As New ToolStripControlHost(content)
        host.Margin = Padding.Empty
        host.Padding = Padding.Empty
        host.AutoSize = False
        host.Size = content.Size
        Me.Size = content.Size
        Me.Items.Add(host)
    End Sub

    ''' <summary>
    ''' Opens below the owner's bottom-left corner.
    ''' </summary>
    Public Overloads Sub Show()
        Me.Size = _content.Size
        Me.Show(_owner, New Point(0, _owner.Height))
    End Sub

    Protected Overrides Sub OnOpened(ByVal e As EventArgs)
        MyBase.OnOpened(e)
        _content.Focus()
        RaiseEvent DropDown(Me, e)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As ToolStripDropDownClosedEventArgs)
        MyBase.OnClosed(e)
        RaiseEvent DropDownClosed(Me, e)
    End Sub
End Class
End Namespace
