' Maps a bound value to a WPF Visibility. Nothing, blank or whitespace-only text, and "0" collapse
' the element, and anything else shows it.
Imports System.Globalization
Imports System.Windows.Data

Namespace BrateNo
Public Class HideEmptyConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' Collapsed, unlike Hidden, frees the layout space. The "0" test uses the untrimmed
        ' string, so " 0" stays visible.
        If value Is Nothing OrElse (value.ToString.Trim = "" Or value.ToString = "0") Then
            Return Windows.Visibility.Collapsed
        Else
            Return Windows.Visibility.Visible
        End If
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
End Namespace
