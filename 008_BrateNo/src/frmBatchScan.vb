' Holds the designer-generated half of the batch-scan form, a partial class built on
' BratenoFormTemplate. It declares the controls: a thumbnail view, TWAIN acquisition, an
' exceptions list, a scan tree, an annotation viewer, toolstrip commands and a progress panel. It
' also declares the private state the form's event handlers share: document collections, barcode
' mode, redaction brushes, drag tracking and label lists. The constructor builds the controls
' through InitializeComponent, and Dispose releases the component container before the base form.
Imports System.Drawing.Imaging

Imports System.Runtime.InteropServices

Imports System.ComponentModel
Imports Atalasoft.Annotate
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Metadata
Imports BrateNo.PageColorType

Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmBatchScan
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose, not from a finalizer,
            ' and only when the designer created a container.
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
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents thumbView As Atalasoft.Imaging.WinControls.ThumbnailView
    Friend WithEvents twainBatch As Atalasoft.Twain.Acquisition
    Friend WithEvents lvwExceptions As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tvwScans As System.Windows.Forms.TreeView
    Friend WithEvents imlMain As System.Windows.Forms.ImageList
    Public WithEvents headBatch As TD.Eyefinder.HeaderControl
    Public WithEvents imgMain As Atalasoft.Annotate.UI.AnnotateViewer
    Public WithEvents headPage As TD.Eyefinder.HeaderControl
    Friend WithEvents headThumbs As TD.Eyefinder.HeaderControl
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuImageContext As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miRotateRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mIRotateLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miRotate180 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miDeskew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsmImageTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tbbRotateRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbRotateLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbRotate180 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeskewImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbSlideshow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbRemoveUnusable As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbProcessBatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbScan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbAdvanced As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtScanner As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tbbPickScanner As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslUsers As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscUsers As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbbScanFromFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents ProcessProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents ScanTreeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AssignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Fields"
    Private m_OldSelectNode As TreeNode
    ''' <summary>
    ''' The worker is created when the form object is built, not in InitializeComponent, so it
    ''' exists before any control is set up.
    ''' </summary>
    Private WithEvents imageLoader As New BackgroundWorker()
    ''' <summary>
    ''' Shadows hides any inherited member named SearchComplete, so raising it here does not reach a
    ''' base-class event of the same name.
    ''' </summary>
    Private Shadows Event SearchComplete As SearchCompleteEventHandler


    ''' <summary>
    ''' These are Visual Basic Collection objects, so their indexes start at 1, not 0.
    ''' </summary>
    Private colScannedDocs As New Collection
    Private colImagesToDelete As New Collection
    Private colExceptions As New Collection

    Private sResourcePath As String
    Private sTempPath As String
    Private bComplete As Boolean = False

    ''' <summary>
    ''' Each page carries its own barcode unless this mode is changed.
    ''' </summary>
    Private _barcodeMode As BarcodeModeEnum = BarcodeModeEnum.BarcodePerPage
    Private _lastPages As New List(Of LastPageInfo)

    ''' <summary>
    ''' The ARGB value has alpha &amp;H80, so this dark-blue fill is about half opaque (128 of 255)
    ''' and the content under it stays visible. The brush below is fully opaque black.
    ''' </summary>
    Private _transparentRedactionBrush As New AnnotationBrush(Color.FromArgb(&H80, &H0, &H0, &H80))
    Private _solidRedactionBrush As New AnnotationBrush(Color.Black)
    Private rectDragBox As Rectangle
    Private nDraggingNode As TreeNode
    ''' <summary>
    ''' Starts as Nothing rather than an empty sequence, so code that reads it must check for
    ''' Nothing first.
    ''' </summary>
    Private _scanningLabels As IEnumerable(Of LabelContract) = Nothing
    Private _batchLabels As New List(Of BatchLabel)()
    Private testPageNumber As Integer = 0
    Private _slideshowForm As Form = Nothing
    Private _hasUnprocessed As Boolean = False
    Private _doSelection As Boolean = False
    ''' <summary>
    ''' ReadOnly fixes only the reference: other code can still add and remove entries in the list.
    ''' </summary>
    Public ReadOnly DocsWithAnnotations As New List(Of AnnotatedDoc)()


    ''' <summary>
    ''' Declares the ANSI SendMessageA export of user32. ExactSpelling stops the runtime from
    ''' looking for other name variants. SetLastError keeps the Win32 error code so
    ''' Marshal.GetLastWin32Error can read it after a call.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since every control field
    ''' stays Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
