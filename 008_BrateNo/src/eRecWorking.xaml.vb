' Provides a status dialog implementing IeRecDialog whose Status text is shown in the StatusText
' element. ShowDialog applies the requested width and height.
Namespace BrateNo
Public Class eRecWorking
    Implements IeRecDialog

#Region "Declarations"
    ''' <summary>
    ''' Created once per instance and returned by DialogStatus, so every caller gets this same
    ''' object.
    ''' </summary>
    Private _dialogStatus As New eRecDialogStatus

    Public Event Closing As IeRecDialog.ClosingEventHandler Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _dialogStatus
        End Get
    End Property

    Private _Status As String

    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(value As String)
            ' The text is stored and copied to StatusText at once, so the setter must run on the
            ' UI thread.
            _Status = value
            StatusText.Text = _Status
        End Set
    End Property

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub ShowDialog(width As Integer, height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
    End Sub

End Class
End Namespace
