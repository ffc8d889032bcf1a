' Saves and restores a Windows Forms form's position, size and window state for each workstation
' through AppOptions, under keys built as "win_" plus the form name plus a suffix. Attach stores
' the form and loads the settings at once. This means TrackPosition, TrackSize and TrackState must
' be set before Attach to have any effect on the restore. Saving happens when the form closes or
' becomes hidden. Each of the three flags controls both the loading and the saving of its own
' keys.
Option Strict On
Option Explicit On
Imports BrateNo
Namespace BrateNo
Public Class WindowSaver
    Inherits System.ComponentModel.Component
    Private _trackPosition As Boolean
    Private _trackSize As Boolean
    Private _formName As String
    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive the attached form's events.
    ''' </summary>
    Private WithEvents _form As Form
    Public Property TrackState As Boolean

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Sub New()
        TrackState = False
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Runs the default constructor first, then joins the designer container so the component is
    ''' disposed with it.
    ''' </summary>
    Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Public Property TrackPosition() As Boolean
        Get
            Return _trackPosition
        End Get
        Set(ByVal value As Boolean)
            _trackPosition = value
        End Set
    End Property
    Public Property TrackSize() As Boolean
        Get
            Return _trackSize
        End Get
        Set(ByVal value As Boolean)
            _trackSize = value
        End Set
    End Property
    ''' <summary>
    ''' The form's Name becomes part of every key, so two forms with the same Name share their saved
    ''' settings.
    ''' </summary>
    Public Sub Attach(ByVal form As Form)
        _form = form
        _formName = form.Name
        LoadSettings()
    End Sub
    ''' <summary>
    ''' Starts from the form's current state. A stored state string that is not "Maximized",
    ''' "Minimized" or "Normal" leaves that state unchanged.
    ''' </summary>
    Public Sub LoadSettings()
        Dim ws As FormWindowState = _form.WindowState
        Dim w As Int32 = 300, h As Int32 = 400, x As Int32 = 20, y As Int32 = 20
        If TrackState Then
            'Windows state
            Dim ss As String = AppOptions.GetOptionByWorkstation("win_" & _formName & "_st")
            Select Case ss
                Case "Maximized"
                    ws = FormWindowState.Maximized
                Case "Minimized"
                    ws = FormWindowState.Minimized
                Case "Normal"
                    ws = FormWindowState.Normal
            End Select
        End If
        'Position
        Dim sx As String = AppOptions.GetOptionByWorkstation("win_" & _formName & "_x")
        Dim sy As String = AppOptions.GetOptionByWorkstation("win_" & _formName & "_y")
        ' Position is applied only when both x and y were stored; otherwise the form keeps its own
        ' start position.
        If sx = "" Or sy = "" Then
        ElseIf _trackPosition Then
            ' Val reads the leading number, so "150" gives 150 and a non-numeric string gives 0.
            x = CInt(Val(sx))
            y = CInt(Val(sy))
            ' Manual start position is needed, or the form would ignore Location when first shown.
            _form.StartPosition = FormStartPosition.Manual
            _form.Location = New Point(x, y)
        End If

        'Set Size
        w = CInt(Val(AppOptions.GetOptionByWorkstation("win_" & _formName & "_w")))
        h = CInt(Val(AppOptions.GetOptionByWorkstation("win_" & _formName & "_h")))

        If _trackSize And w > 0 And h > 0 Then
            _form.Size = New Size(w, h)
        End If

        ' The window state is applied last, after location and size.
        _form.WindowState = ws

    End Sub
    Public Sub SaveSettings()
        Dim w As Int32 = 0, h As Int32 = 0, x As Int32 = 0, y As Int32 = 0
        ' For a minimized or maximized form, RestoreBounds is used: a maximized window saves the
        ' size it returns to, not the screen-filling size.
        Select Case _form.WindowState
            Case FormWindowState.Normal
                w = _form.Width
                h = _form.Height
                x = _form.Left
                y = _form.Top
            Case FormWindowState.Minimized, FormWindowState.Maximized
                w = _form.RestoreBounds.Width
                h = _form.RestoreBounds.Height
                x = _form.RestoreBounds.Left
                y = _form.RestoreBounds.Top
        End Select
        If _trackPosition Then
            AppOptions.SetOptionByWorkstation("win_" & _formName & "_x", CStr(x))
            AppOptions.SetOptionByWorkstation("win_" & _formName & "_y", CStr(y))
        End If
        If _trackSize Then
            AppOptions.SetOptionByWorkstation("win_" & _formName & "_w", CStr(w))
            AppOptions.SetOptionByWorkstation("win_" & _formName & "_h", CStr(h))
        End If
        If TrackState Then
            ' ToString yields "Maximized", "Minimized" or "Normal", the exact strings LoadSettings
            ' matches.
            AppOptions.SetOptionByWorkstation("win_" & _formName & "_st", _form.WindowState.ToString)
        End If
    End Sub
    Private Sub _form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles _form.FormClosing
        SaveSettings()
    End Sub
    Private Sub _form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles _form.Load

    End Sub

    Private Sub _form_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _form.VisibleChanged
        ' Hiding also saves, so a form that is hidden and then closed saves twice, and the later
        ' values win.
        If _form.Visible = False Then SaveSettings()
    End Sub
End Class
End Namespace
