Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    Private Property bIncDocNum As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlThumbs As System.Windows.Forms.Panel
    Friend WithEvents imlMisc As System.Windows.Forms.ImageList

    Friend WithEvents cmRelatedDocs As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedNew As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedOpen As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedFullRelease As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedPartialRelease As System.Windows.Forms.MenuItem
    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents imlHighColor As System.Windows.Forms.ImageList
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splitImaging As System.Windows.Forms.SplitContainer
    Friend WithEvents tvThumbs As Atalasoft.Imaging.WinControls.ThumbnailView
    Friend WithEvents tabSections As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabFees As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents linkViewReceipt As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblReturnTo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lvwFees As System.Windows.Forms.ListView
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fee As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabRelating As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lvwRelateFrom As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BookFromColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PageFromColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvwRelateTo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BookToColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PageToColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabLegal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lglGrid As ctlLegalGrid
    Friend WithEvents lvwLegals As System.Windows.Forms.ListView
    Friend WithEvents chCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSub As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLot As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBlock As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTwp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRge As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSec As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLegal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNotes As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSort As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabExtended As DevExpress.XtraTab.XtraTabPage
End Class
End Namespace
