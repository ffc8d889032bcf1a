' Declares the state of frmDocument, a partial Windows Forms class that inherits
' BratenoFormTemplate and carries the DesignerGenerated attribute. It covers DevExpress bar items
' and editors, standard WinForms controls, and many plain fields for edit modes, the current
' document and its images, auto-indexing and birth and death data. Only the three constants get
' values here, so every other reference field starts as Nothing, every Boolean as False and every
' number as zero. Option Strict On forbids implicit narrowing conversions and late binding, and
' Option Explicit On requires every variable to be declared.
#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports Statements"

Imports System.ComponentModel
Imports BrateNo.IndexFields.IDictionaryMR
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports System.Collections.ObjectModel

Imports BrateNo.StateIntegration.Connection.iDocConnector
Imports BrateNo.StateIntegration.Connection.Security

Imports Tyler.BirthAndDeath.Domain
Imports Tyler.BirthAndDeath.BusinessServices.ApplicationServices
Imports Tyler.BirthAndDeath.Data.RequestModels
Imports System.Collections.Concurrent
Imports Infragistics.Win.UltraWinGrid.Marquee
Imports Infragistics.Win.UltraWinEditors

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports DevExpress.XtraRichEdit.Fields

#End Region

Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Nothing here assigns this container, so it stays Nothing until the class's own code creates
    ''' one.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the bar items and controls WithEvents lets any part of this partial class handle
    ''' their events with Handles clauses; assigning a new object to such a field moves those
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents tbbShowAnnotations As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbThumbnails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSaveAndNext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavFirst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavPrev As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A DevExpress BarEditItem hosts its in-place editor through a repository item, which is why a
    ''' RepositoryItemComboBox is declared alongside this bar item.
    ''' </summary>
    Friend WithEvents cboNavType As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents tbbNavNext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavLast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbPT55Report As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents popLabels As DevExpress.XtraBars.PopupMenu
    Friend WithEvents blLabels As DevExpress.XtraBars.BarListItem
    Friend WithEvents btnRelatedDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRelatedNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnRelatedEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRelatedToCount As System.Windows.Forms.Label
    Friend WithEvents lblRelatedFromCount As System.Windows.Forms.Label
    Friend WithEvents ImageControl As DocImageControl
    Friend WithEvents tbbDetachViewer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditAssessor As System.Windows.Forms.Button
    Friend WithEvents btnSubdivisionInfo As System.Windows.Forms.Button
    Friend WithEvents LegalCityReadOnlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LegalSubdivisionReadOnlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NonValidatedPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SubdivisionAliasPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RecordDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents ReturnedDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents ValidatedDatePicker As BrateNo.CustomDatePicker
    ''' <summary>
    ''' These use the older ContextMenu and MenuItem classes rather than ContextMenuStrip, so their
    ''' handlers take MenuItem senders, not ToolStripItem ones.
    ''' </summary>
    Friend WithEvents LegalContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents LegalInsertBeforeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LegalInsertAfterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents LegalEditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LegalDeleteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LegalAddNewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReturnLabelsBatchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BookPageLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VolCertLabel As System.Windows.Forms.Label
    Friend WithEvents VolCertTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VolCertRelatesFromColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VolCertRelatesToColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SurveyNameReadOnlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SurveyNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DeathInformantTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeathPlotTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Numbered labels and text boxes such as Label54 or TextBox3 keep their default designer
    ''' names, so their roles can only be read from where they are placed and wired.
    ''' </summary>
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents DeathCemeteryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeathPlaceOfDeathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents BirthLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BirthVolCertLabel As System.Windows.Forms.Label
    Friend WithEvents BirthVolCertTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthPageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthPageLabel As System.Windows.Forms.Label
    Friend WithEvents BirthBookLabel As System.Windows.Forms.Label
    Friend WithEvents BirthBookTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeathBookPageLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DeathVolCertLabel As System.Windows.Forms.Label
    Friend WithEvents DeathVolCertTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeathPageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeathPageLabel As System.Windows.Forms.Label
    Friend WithEvents DeathBookLabel As System.Windows.Forms.Label
    Friend WithEvents DeathBookTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BarButtonItemActions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuActions As DevExpress.XtraBars.PopupMenu
    Friend WithEvents SetLegalSortButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SectionEndTextBox As System.Windows.Forms.TextBox
    Friend WithEvents mnuView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbSetDefaultZoom As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Like every control field here, this is Nothing until something assigns it, so any focus or
    ''' text call made before then raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents FocusCatcherTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBirthSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDeathSuffix As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelInternalNotes As System.Windows.Forms.Label
    Friend WithEvents PanelNotes As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelTableInternalNotes As System.Windows.Forms.Panel
    Friend WithEvents PanelNotesCell00 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxInternalNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox


#Region "Members"

#Region "Public Members"

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based and holds items as Object, so with Option Strict
    ''' On every value read back must be cast, for example with CType or DirectCast.
    ''' </summary>
    Public colInstruments As Collection
    Public colClasses As Collection
    Friend ExportedToDALDADEX As Boolean
    Friend colImagesToDelete As Collection

#End Region

#Region "Private Members"

    ''' <summary>
    ''' Long is 64-bit in VB, so storing the Integer coordinates of a mouse event here widens
    ''' implicitly, while copying them back into an Integer needs CInt under Option Strict.
    ''' </summary>
    Private lMouseDownX As Long
    Private lMouseDownY As Long

    Private bDragMode As Boolean
    Private bShiftDown As Boolean
    Private bControlDown As Boolean

    ''' <summary>
    ''' Both names declared on this line share the Private modifier and are separate DataTable
    ''' fields, each Nothing until assigned.
    ''' </summary>
    Private dtGrantors As DataTable, dtGrantees As DataTable
    Private dtImages As DataTable
    Friend bEditMode As Boolean
    Friend BackIndexMode As Boolean
    Private bLegalEditMode As Boolean
    ''' <summary>
    ''' legalInsertMode shares the Private modifier with bLegalAddMode because both are declared in
    ''' one statement.
    ''' </summary>
    Private bLegalAddMode As Boolean, legalInsertMode As Boolean
    Private bEditingCollateral As Boolean
    Private bEditingAssessorNumber As Boolean

    Public mExcludeDupes As Boolean

    Private _isSaving As Boolean

    Private _birthInstrument As String
    Private _deathInstrument As String

    ''' <summary>
    ''' Both fields on this line are Public; the ID is a 64-bit Long while the department value is a
    ''' 32-bit Integer, so passing lDocID to an Integer parameter needs an explicit conversion.
    ''' </summary>
    Public lDocID As Long, iDeptID As Integer
    Private iOriginalDeptID As Integer
    Friend bDirty As Boolean

    Private cImages As Collection
    Private bIsNewDoc As Boolean

    Private iiPrimary As EnumsAndStructs.InstrumentInfo

    Private mLocked As Boolean
    Private bThumbsLoaded As Boolean
    Private iCurrentImage As Integer
    Friend iTotalImages As Integer
    Private iReceiptID As Integer


    'maintain a variable for correctly posting to the fee system.
    Private bUseSTR As Boolean
    Private sReleasedBy As String
    Private bCanRelease As Boolean

    Private DocNumber As String
    Private sMainInstrument As String
    Private bPT55Instrument As Boolean
    Private bTwpOrRgeInvalid As Boolean
    Private _LastSelectedControl As System.Windows.Forms.Control

    Private bMetesMode As Boolean
    Private bSubdivisionOnlyMode As Boolean
    Private bCanAddTRS As Boolean
    Private bSkipImageSave As Boolean
    Friend mReturnTo As CustomerInfo
    ''' <summary>
    ''' These two strings start as Nothing, not as text, so calling a String method on either before
    ''' assignment throws.
    ''' </summary>
    Private sReturnedDate As String, sValidatedDate As String
    Friend FromWorkflow As Boolean
    Private bIndexingComplete As Boolean
    Private validatingComplete As Boolean
    Friend OpenedFrom As DocOpenSource
    Private bWorkflowRowRemoved As Boolean
    Private bRequiredFieldsMissing As Boolean
    Private mValidator As DocValidator
    Private bRekeyGrantorAddress As Boolean
    Private bRekeyGranteeAddress As Boolean
    Friend eRecorded As Boolean
    ''' <summary>
    ''' Both names on this line are Friend; NonDocumentImages starts at zero.
    ''' </summary>
    Friend ContainsPrivateImages As Boolean, NonDocumentImages As Integer
    Private mLabels As Collection

    Private _viewerDetached As Boolean
    Private _viewerForm As frmDetachedImage
    Private _viewValidatedImage As Boolean



#End Region

#Region "Direct Indexing Members"

    ''' <summary>
    ''' A Dim at class level in a class declares a Private field, so these two are private like the
    ''' fields around them.
    ''' </summary>
    Dim _currentAutoIndexField As String
    Dim _currentAutoIndexId As String

#End Region


#Region "Business Name Check Members"

    Friend _businessNameMessageBox As BrateNo.Forms.MiscellaneousDialogs.BusinessNameMessageBoxDialog

#End Region

#Region "Advanced Metes and Bounds Members"


    Friend _subdivisionUnitsForm As ViewSubdivisionUnitsForm
    Friend _governmentLotsForm As frmGovernmentLotLookup

#End Region


#Region "Google Integration Members"


    Public bExcludeDupesOnCopy As Boolean

#End Region

#Region "AutoIndexImages Members"

    ''' <summary>
    ''' None of these lists is created in its declaration, so calling Add on one before it is
    ''' assigned a new List raises a NullReferenceException.
    ''' </summary>
    Private _removedLegals As List(Of Integer)
    Private _removedRelated As List(Of Integer)
    Private _removedAssessors As List(Of Integer)
    Private _removedParties As List(Of Integer)

#End Region

#Region "Direct Indexing Members"

    Dim _handlesAdded As List(Of String)
    Private _controlsIndexed As List(Of String)
    ''' <summary>
    ''' For these dictionaries, Add with a key already present throws ArgumentException and reading
    ''' the indexer with an absent key throws KeyNotFoundException, so lookups that may miss need
    ''' ContainsKey or TryGetValue.
    ''' </summary>
    Private _autoIndexingSelections As Dictionary(Of Integer, List(Of Atalasoft.Annotate.UI.RectangleAnnotation))
    Private _autoIndexing As List(Of AutoIndexObject)
    Private _autoIndexpageLoaded As Integer
    Private _imageRotated As Dictionary(Of Integer, Integer)
    Private _subdueAnnotationRotation As Boolean

#End Region

#Region "Partial Master Members"

    'object used to keep track of the legals that have been held in the PM process
    Private _heldLegal As HeldLegal

#End Region

#Region "Birth Death Members"

    ''' <summary>
    ''' Writing the type out in full names the Domain type explicitly, even though that namespace is
    ''' also imported.
    ''' </summary>
    Private _birthDeath As Tyler.BirthAndDeath.Domain.BirthAndDeath

    ''' <summary>
    ''' Until assigned, this holds Date's default value, the minimum DateTime, which any
    ''' elapsed-time arithmetic would treat as a real moment.
    ''' </summary>
    Private _documentOpened As Date

#End Region


    Private _logMessages As List(Of LoggingMessage)

    Private _governmentLots As List(Of TRS)

    Private _preNavTab As String

    Private _newReceiptId As Integer

    Private _newReceiptDocumentId As Integer

    ''' <summary>
    ''' As a ReadOnly field, the worker can be assigned only in a declaration initializer or a
    ''' constructor of this class; any other assignment is a compile error.
    ''' </summary>
    Private ReadOnly _loadSurveyNamesWorker As BackgroundWorker
    ''' <summary>
    ''' A nullable Boolean has three states; reading Value while it is Nothing throws
    ''' InvalidOperationException, and in VB a comparison involving Nothing yields Nothing, which an
    ''' If statement treats as False.
    ''' </summary>
    Private _verifyLotBlock As Boolean?

    Private _documentsToClearReleasedByField As List(Of String)
    ''' <summary>
    ''' Class-level Dim makes these Private as well.
    ''' </summary>
    Dim handledItem As Integer
    Dim handledView As String
    Private _newBusinessRegistrationId As Integer
#End Region

#Region "Properties"

    Private _imageNavigated As Boolean
    ''' <summary>
    ''' Both strings are compile-time Private constants, so changing their text changes every place
    ''' in this class that refers to them.
    ''' </summary>
    Private Const MISSING_PRINTER_SETTINGS_VALIDATION_TITLE As String = "Missing Printer Settings"
    Private Const FORMS_PRINTER_VALIDATION_MESSAGE As String =
        "The form could not be printed.  Form printer settings have not been configured for this workstation."

#End Region

#Region "Use Document Address Info and Legal Constants"


    Private _useLegalPageRecall As Boolean
    Private _originalInstrumentID As Integer


    Private _cachedDocs As List(Of DocInfo)

    ''' <summary>
    ''' The value is fixed at compile time and Private; changing it means rebuilding, not
    ''' configuring.
    ''' </summary>
    Private Const INTERNAL_NOTES_SHIFT_PIXELS As Integer = 810

    Private _deletingLegals As Boolean

#End Region

    ''' <summary>
    ''' Like _verifyLotBlock, this can hold Nothing besides True and False, so its Value must not be
    ''' read until HasValue is True.
    ''' </summary>
    Private _canOverrideBirthCopies As Boolean?
    ''' <summary>
    ''' Unlike the control fields above, this tooltip is not WithEvents, so its events can be
    ''' handled only through AddHandler, not through Handles clauses.
    ''' </summary>
    Private autoIndexTooltip As System.Windows.Forms.ToolTip

End Class
End Namespace
