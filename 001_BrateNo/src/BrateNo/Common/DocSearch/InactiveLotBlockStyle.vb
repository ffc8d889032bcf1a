' WPF style selector that returns InactiveStyle or ActiveStyle for a DocumentResult row, chosen by
' its InactiveLotBlock flag.
Namespace BrateNo.Common.DocSearch
Public Class InactiveLotBlockStyle : Inherits System.Windows.Controls.StyleSelector
    Public Overrides Function SelectStyle(item As Object, container As System.Windows.DependencyObject) As Windows.Style
        Dim row = TryCast(item, POCO.Results.DocumentResult)
        If (row IsNot Nothing) Then
            If row.InactiveLotBlock Then
                Return InactiveStyle
            Else
                Return ActiveStyle
            End If
        End If

        ' Any item that is not a DocumentResult gets Nothing.
        Return Nothing
    End Function
    Public Property InactiveStyle As System.Windows.Style

    Public Property ActiveStyle As System.Windows.Style

End Class
End Namespace
