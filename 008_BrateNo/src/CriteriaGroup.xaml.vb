' A user control whose Text property keeps a caption and copies it straight into the GroupLabel
' text block.
Imports System.Windows.Controls

Namespace BrateNo
Partial Public Class CriteriaGroup
    Inherits UserControl
    Private _Text As String
    Public Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
            GroupLabel.Text = _Text
        End Set
    End Property
End Class
End Namespace
