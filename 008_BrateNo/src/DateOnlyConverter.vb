Imports System.Globalization
Imports System.Windows.Data

Namespace BrateNo
''' <summary>
''' Implements WPF's IValueConverter, so a Binding can use it to transform values between a source
''' and its target.
''' </summary>
Public Class DateOnlyConverter
    Implements IValueConverter

    ''' <summary>
    ''' WPF calls this when it moves a source value to the target, passing the binding's
    ''' ConverterParameter and culture.
    ''' </summary>
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert

    End Function

    ''' <summary>
    ''' WPF calls this in the reverse direction only for TwoWay or OneWayToSource bindings, when it
    ''' writes a target value back to the source.
    ''' </summary>
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack

    End Function
End Class
End Namespace
