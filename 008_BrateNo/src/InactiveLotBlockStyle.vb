' Picks a WPF style for DocumentResult items: InactiveStyle when InactiveLotBlock is set,
' otherwise ActiveStyle.
Imports System.Windows
Imports System.Windows.Controls
Namespace BrateNo
Public Class InactiveLotBlockStyle
    Inherits StyleSelector

    Public Property InactiveStyle As Style
    Public Property ActiveStyle As Style

    Public Overrides Function SelectStyle(ByVal item As Object, ByVal container As System.Windows.DependencyObject) As System.Windows.Style
        Dim result As DocumentResult = TryCast(item, DocumentResult)
        If result IsNot Nothing Then
            If (result.InactiveLotBlock) Then
                Return InactiveStyle
            End If
            Return ActiveStyle
        End If
        ' Any other item, including Nothing, gets no style, so the default applies.
        Return Nothing
    End Function

End Class
End Namespace
