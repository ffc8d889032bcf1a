' Holds designer-generated pieces of the title form: the child controls it declares, cleanup of
' designer components, and fields holding the current and previous title, a party list and an
' opening time. Event handling for the controls is wired through WithEvents.
#Region " Imports "
Imports BrateNo.Forms
Imports CSA.Titles.Domain
Imports CSA.Titles.Data
Imports System.Web
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports AlbeTec.Utils
Imports AlbeTec.Core.UI
Imports CSA.Titles
Imports BrateNo.Forms.CustomControls
Imports BrateNo.Common
Imports DevExpress.XtraEditors
Imports BrateNo.Common.Services
Imports AlbeTec.Core.Utils
Imports Ascend.Common
Imports BrateNo.Common.Helpers
Imports BrateNoExternalFactory
Imports BrateNo.Fundraisers
Imports BrateNo.Base.Business

#End Region

Namespace BrateNo.Forms.Titles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so that the inherited cleanup still runs even if
        ' disposing the designer components throws.
        Try
            ' Components are released only on explicit disposal, not during finalization, and are
            ' skipped when none were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents ReturnSameAsComboBox As ComboBox
    Friend WithEvents ExpirationDateLabel As Label
    Friend WithEvents AddLienButton As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents CreateNewLienButton As Button
    Friend WithEvents ViewTermDocumentLinkLabel As LinkLabel

#Region " Members "

    Private _title As Title
    Private _previousTitle As Title
    Private _parties As List(Of PartyLookup)

    Private _titleOpened As Date

#End Region

End Class

End Namespace
