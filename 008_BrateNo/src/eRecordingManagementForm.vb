' Designer-side part of a form that inherits BratenoFormTemplate: it declares a reorder event, two
' private state fields and the form's controls, builds the controls in the constructor, and
' releases its component container on disposal before the base form cleans up.
Option Strict On

Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

    Public Event TasksReordered As TasksReorderedEventHandler
    Private _checkingTask As Boolean = False
    ''' <summary>
    ''' Initialised at declaration, so the list is empty rather than Nothing once the form exists.
    ''' </summary>
    Private _actionItemTypes As List(Of ActionItemType) = New List(Of ActionItemType)

    ''' <summary>
    ''' InitializeComponent must run here so the controls below exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call and only if one was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents SelectAllInstrumentsLinkButton As System.Windows.Forms.LinkLabel
    Friend WithEvents TaskUserTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TaskUsersListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SchemaInstrumentsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
End Class
End Namespace
