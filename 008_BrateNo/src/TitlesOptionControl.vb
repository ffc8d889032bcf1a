' Defines a Windows Forms user control for title settings, holding text boxes for number format,
' next number and copies, combo boxes for cash drawer, departments and document types, and
' checkboxes for required fields. The constructor calls InitializeComponent, which builds the
' controls held in these fields. Dispose then frees the component container.
Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TitlesOptionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if freeing the components throws.
        Try
            ' Components are freed only on explicit disposal, when disposing is True and the
            ' container exists, and are skipped on the finalizer path.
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
    ''' WithEvents lets Handles clauses attach to these controls, and Friend makes them reachable
    ''' from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents TitlesAutoNumberFormatText As System.Windows.Forms.TextBox
    Friend WithEvents OptionHeader21 As OptionHeader
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TitlesNextAvailableNumberText As System.Windows.Forms.TextBox
    Friend WithEvents TitleCopiesText As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TitlesCashDrawerCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TitlesLienDepartmentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TitleGrantorName As System.Windows.Forms.TextBox
    Friend WithEvents TitleLienDocTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TitleDocTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader20 As OptionHeader
    Friend WithEvents TitlesTitleDepartmentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRequireVessel As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequireHull As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequirePropulsion As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequireOwnerName As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequireFactoryPrice As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequireOwnerAddress As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRequireFourDigitYear As System.Windows.Forms.CheckBox

#Region " Class Variables "

   ''' <summary>
   ''' Because the Boolean is nullable and starts as Nothing, "not yet set" stays separate from
   ''' False.
   ''' </summary>
   Private _originalFTPCaps As Boolean? = Nothing

   ''' <summary>
   ''' Dim at class level is Private, and both lists stay Nothing until assigned.
   ''' </summary>
   Dim _cashdrawers As List(Of CashDrawer)
   Dim _departments As List(Of Department)

#End Region

    ''' <summary>
    ''' The controls held by the WithEvents fields are Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
