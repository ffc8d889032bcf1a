' Turns the value "0" into an empty string and passes every other value through unchanged.
' ConvertBack returns Nothing.
Imports System.Globalization
Imports System.Windows.Data

Namespace BrateNo
Public Class EmptyYearConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' This is a late-bound comparison, so a numeric 0 also equals "0" here.
        If value = "0" Then Return ""

        Return value
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
End Namespace
