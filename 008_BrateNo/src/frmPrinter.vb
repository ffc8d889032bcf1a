' A dialog for choosing a printer, paper source and paper size, held in a PrinterDefinition that
' callers set and read through PrinterDef. On load it lists the installed printers and shows the
' saved values. Picking a printer reloads that printer's sources and sizes. OK copies the three
' combo texts back into the definition and closes, while Cancel closes without changing it.
Imports System.Drawing.Printing
Namespace BrateNo
Public Class frmPrinter
    
#Region "Private Properties"
    Private mPrintDef As New PrinterDefinition

#End Region
#Region "Public Properties"
    ''' <summary>
    ''' Turning this off disables both the Cancel button and the title-bar close box, so OK is the
    ''' only way out.
    ''' </summary>
    Public WriteOnly Property AllowCancel() As Boolean
        Set(ByVal Value As Boolean)
            btnCancel.Enabled = Value
            Me.ControlBox = Value
        End Set
    End Property
    Public Property PrinterDef() As PrinterDefinition
        Get
            Return mPrintDef
        End Get
        Set(ByVal Value As PrinterDefinition)
            mPrintDef = Value
        End Set
    End Property
#End Region
#Region "Form Events"
    Private Sub frmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadPrinters()
        ' This must run before the two lines below: a matching printer name fires
        ' SelectedIndexChanged, which refills both paper lists and selects their first entries,
        ' and the saved source and size then overwrite those defaults.
        cboPrinters.Text = mPrintDef.PrinterName
        cboPaperSources.Text = mPrintDef.PaperSource
        cboPaperSizes.Text = mPrintDef.PaperSize


    End Sub

    Public Sub LoadPrinters()
        cboPrinters.Items.Clear()
        For Each sPrinter As String In PrinterSettings.InstalledPrinters
            cboPrinters.Items.Add(sPrinter)
        Next

    End Sub

    Public Sub LoadPaperSources()
        Dim aPs As PaperSource
        Dim aPrintSet As New PrinterSettings
        cboPaperSources.Items.Clear()
        'set printer name
        aPrintSet.PrinterName = cboPrinters.Text
        'load sources
        For Each aPs In aPrintSet.PaperSources
            cboPaperSources.Items.Add(aPs.SourceName)
        Next
        ' Default to the first source so a printer that has sources never saves an empty one.
        If cboPaperSources.Items.Count > 0 Then cboPaperSources.SelectedIndex = 0
    End Sub
    Public Sub LoadPaperSizes()
        Dim aPs As PaperSize
        Dim aPrintSet As New PrinterSettings
        cboPaperSizes.Items.Clear()
        'set printer name
        aPrintSet.PrinterName = cboPrinters.Text
        'load sizes
        For Each aPs In aPrintSet.PaperSizes
            cboPaperSizes.Items.Add(aPs.PaperName)
        Next
        ' Default to the first size so a printer that has sizes never saves an empty one.
        If cboPaperSizes.Items.Count > 0 Then cboPaperSizes.SelectedIndex = 0

    End Sub


#End Region
#Region "Controls Events"
    Private Sub cboPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrinters.SelectedIndexChanged
        LoadPaperSources()
        LoadPaperSizes()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'save definitions
        mPrintDef.PrinterName = cboPrinters.Text
        mPrintDef.PaperSource = cboPaperSources.Text
        mPrintDef.PaperSize = cboPaperSizes.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The definition is left untouched, so PrinterDef still returns the values it had before
        ' the dialog opened.
        Me.Close()
    End Sub
#End Region

End Class
End Namespace
