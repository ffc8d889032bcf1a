' Supplies this document form's settings through lazily cached properties, and manages the helper
' windows that float beside it. Each property fills its backing field on first read and then
' reuses the stored value. When the form loses focus, its detached viewer and helper windows are
' hidden. A separate cleanup routine closes the business-name message box and releases it.
Imports BrateNo.BrateNoLicensing
Imports Ixrolia.Legal.Titles
Imports Ixrolia.BirthAndDeath
Imports Ixrolia.BirthAndDeath.Businesses
Imports BrateNo.Forms.MiscellaneousDialogs
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports BrateNo.Classes

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

    Public Property OpeningOwner As Object

    Public Property IndexInstrument As System.Nullable(Of Integer)

    Private ReadOnly Property BirthInstrument() As String
        Get
            ' Appending an empty string turns a missing option into "", so the fallback below also
            ' covers an unset option.
            If _birthInstrument Is Nothing Then
                _birthInstrument = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument) & ""
            End If
            If _birthInstrument & "" = "" Then
                ' With no configured instrument, the cached value becomes the string "-1".
                _birthInstrument = CStr(-1)
            End If
            Return _birthInstrument
        End Get
    End Property
    Private ReadOnly Property VerifyLotBlock() As Boolean
        Get
            If _verifyLotBlock Is Nothing Then
                Try
                    ' If the lookup throws, the field stays unset, so the lookup is tried again on
                    ' the next read.
                    _verifyLotBlock = (AppOptions.GetOption("lgl_verify_block_lot") = "yes")
                Catch ex As Exception
                End Try
            End If
            Return _verifyLotBlock
        End Get
    End Property
    Private ReadOnly Property DeathInstrument() As String
        Get
            If _deathInstrument Is Nothing Then
                _deathInstrument = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument) & ""
            End If
            If _deathInstrument & "" = "" Then
                _deathInstrument = CStr(-1)
            End If
            Return _deathInstrument
        End Get
    End Property
    Private ReadOnly Property GovernmentLots() As List(Of TRS)
        Get
            If _governmentLots Is Nothing Then
                ' The lot list is read from the default context only once; lots added later are
                ' not seen by this form.
                Dim db As ServerDataDC = ServerDataDC.GetDefaultContext()
                _governmentLots = (From g As GovernmentLot In db.GovernmentLots Select g.TRS).ToList()
            End If
            Return _governmentLots
        End Get
    End Property
    Private ReadOnly Property CanOverrideBirthCopies() As System.Nullable(Of Boolean)
        Get
            If _canOverrideBirthCopies Is Nothing Then
                ' The user's right is checked once per form and then reused.
                _canOverrideBirthCopies = CurrentUser.HasRights("birthdeath_override_copies")
            End If
            Return _canOverrideBirthCopies
        End Get
    End Property

    Private Sub _CleanupBusinessNameMessageBox()
        If _businessNameMessageBox IsNot Nothing Then
            ' Clearing the field after closing lets the Deactivate handler's Nothing check skip
            ' the closed box.
            Me._businessNameMessageBox.Close()
            Me._businessNameMessageBox = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Helper windows are only hidden, not closed, so they can be shown again later; IsDisposed
    ''' guards against hiding a form that was already disposed.
    ''' </summary>
    Private Sub frmDocument_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate


        If _viewerDetached Then HideDetachedViewer()

        If _businessNameMessageBox IsNot Nothing Then
            _businessNameMessageBox.Visible = False
        End If

        If _subdivisionUnitsForm IsNot Nothing AndAlso _subdivisionUnitsForm.IsDisposed = False Then
            _subdivisionUnitsForm.Hide()
        End If

        If _governmentLotsForm IsNot Nothing AndAlso _governmentLotsForm.IsDisposed = False Then
            _governmentLotsForm.Hide()
        End If
    End Sub


End Class
End Namespace
