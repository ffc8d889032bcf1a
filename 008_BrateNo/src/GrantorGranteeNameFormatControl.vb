Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
''' <summary>
''' Edits how grantor and grantee names are written for one kind of party (Format): CurrentFormat
''' is the format text the options screen reads and saves.
''' </summary>
Public Class GrantorGranteeNameFormatControl
    Inherits UserControl

    Private WithEvents _formatLabel As New Label
    Private WithEvents _formatTextBox As New TextBox

    Public Sub New()
        _formatLabel.AutoSize = True
        _formatLabel.Location = New Point(0, 4)
        _formatLabel.Text = "Grantor/grantee name format:"
        _formatTextBox.Location = New Point(0, 22)
        _formatTextBox.Width = 280
        _formatTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.Add(_formatLabel)
        Me.Controls.Add(_formatTextBox)
    End Sub

    Public Property Format As PartyFormatType

    Public Property CurrentFormat As String
        Get
            Return _formatTextBox.Text
        End Get
        Set(value As String)
            _formatTextBox.Text = If(value, "")
        End Set
    End Property
End Class
End Namespace
