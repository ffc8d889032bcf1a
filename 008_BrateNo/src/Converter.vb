' WPF value converters for XAML bindings. Most turn booleans, strings, dates or option values into
' Visibility or display text. Each one is stateless, with no shared fields between calls. Several
' wrap their conversion in Try/Catch and return a fixed fallback on failure. Most ConvertBack
' methods return Nothing, so bindings that use these converters are one-way in practice.
Imports System.Windows
Imports System.Windows.Data

Namespace BrateNo
#Region " Converter Classes "
''' <summary>
''' The value is converted implicitly to Boolean. Nothing becomes False and gives Collapsed; only
''' True gives Visible.
''' </summary>
Public Class BoolToVisibleConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim result As Boolean

        result = value
        If result = True Then
            Return Windows.Visibility.Visible
        Else
            Return Windows.Visibility.Collapsed
        End If
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Formats a number as currency with two decimals in the current culture, for example 3.456 as
''' "$3.46" under en-US. Nothing gives an empty string.
''' </summary>
Public Class CurrencyConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim strValue As String = String.Empty
        If value IsNot Nothing Then
            ' Val parses leading numeric text, so "12.5kg" becomes 12.5 and text that is not a
            ' number becomes 0.
            strValue = String.Format("{0:C2}", Val(value))
        End If
        Return strValue
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Dim response As Object
        ' Any value CDec cannot convert makes ConvertBack return Nothing.
        Try
            response = CDec(value)
        Catch ex As Exception
            response = Nothing
        End Try
        Return response
    End Function
End Class
''' <summary>
''' Shows an element when the date falls within the number of days given in the converter parameter.
''' </summary>
Public Class DaysToVisibilityConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim dateValue As Date
        Dim maxDays As Integer
        Dim diff As TimeSpan

        Try
            dateValue = value
            maxDays = parameter
            ' Both sides are cut to midnight, so the time of day is ignored. Example: a date 3
            ' days ago with parameter 7 gives 3 <= 7, so the element is Visible. A future date
            ' gives a negative difference and is also Visible.
            diff = Now.Date - dateValue.Date
            If diff.TotalDays <= maxDays Then
                Return Windows.Visibility.Visible
            Else
                Return Windows.Visibility.Collapsed
            End If
        Catch ex As Exception
            ' A date or parameter that cannot be converted gives Collapsed.
            Return Windows.Visibility.Collapsed
        End Try


    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Turns a date into a relative label: "Today", "Yesterday", a weekday name or a long date.
''' </summary>
Public Class FriendlyDateConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim dateValue As Date
        Dim diff As TimeSpan
        Dim formattedDate As String

        Try
            dateValue = value

            diff = Now.Date - dateValue.Date
            formattedDate = String.Empty
            ' TotalDays is a whole number here because both dates are at midnight. Example: a date
            ' 3 days ago gives its weekday name, such as "Monday". A date 10 days ago, or any
            ' future date, falls to the long date string.
            Select Case diff.TotalDays
                Case 0
                    formattedDate = "Today"
                Case 1
                    formattedDate = "Yesterday"
                Case 2, 3, 4, 5
                    formattedDate = dateValue.DayOfWeek.ToString
                Case Else
                    formattedDate = dateValue.ToLongDateString
            End Select
            Return formattedDate
        Catch ex As Exception
            ' A value that cannot be read as a date gives Nothing, so the bound text shows empty.
            Return Nothing
        End Try


    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Same relative date label as FriendlyDateConverter, with the long time string added.
''' </summary>
Public Class FriendlyDateTimeConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim dateValue As Date
        Dim diff As TimeSpan
        Dim formattedDate As String

        Try
            dateValue = value

            diff = Now.Date - dateValue.Date
            formattedDate = String.Empty
            Select Case diff.TotalDays
                Case 0
                    formattedDate = "Today"
                Case 1
                    formattedDate = "Yesterday"
                Case 2, 3, 4, 5
                    formattedDate = dateValue.DayOfWeek.ToString
                Case Else
                    formattedDate = dateValue.ToLongDateString
            End Select
            ' Example under en-US: a timestamp from the day before becomes "Yesterday at 3:15:00
            ' PM".
            formattedDate = formattedDate & " at " & dateValue.ToLongTimeString
            Return formattedDate
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Multi-binding converter that shows an element when a stored option value equals the expected
''' text.
''' </summary>
Public Class OptionToVisibleConverter : Implements IMultiValueConverter
    Public Function Convert(ByVal values() As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IMultiValueConverter.Convert
        'First param is the option key value
        'Second param is the option criteria
        Dim optionKey As String
        Dim optionCriteria As String
        Dim dbValue As String
        ' A new data context is created and the database is queried on every conversion.
        Dim dbLinq As New ServerDataDC

        Try
            ' An unset key binding becomes an empty key, and an unset criteria binding defaults to
            ' "yes".
            optionKey = If(values(0) Is DependencyProperty.UnsetValue, "", values(0))
            optionCriteria = If(values(1) Is DependencyProperty.UnsetValue, "yes", values(1))
            dbValue = (From o In dbLinq.Options
                      Where o.OptionKey = optionKey).Select(Function(o) o.OptionValue).FirstOrDefault
            ' FirstOrDefault gives Nothing for a missing key. VB string comparison treats Nothing
            ' as "", so a missing option matches only an empty criteria.
            If dbValue = optionCriteria Then
                Return Visibility.Visible
            Else
                Return Visibility.Collapsed
            End If
        Catch ex As Exception
            ' Any failure, such as too few bound values or a query error, makes the element
            ' Visible.
            Return Visibility.Visible
        End Try


    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetTypes() As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object() Implements IMultiValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Returns the noun from the converter parameter, made plural unless the bound count is 1. Example:
''' 3 and "file" give "files", and 0 also gives "files".
''' </summary>
Public Class PluralConverter : Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' A value that is not numeric returns the noun unchanged.
        If IsNumeric(value) = False Then Return DirectCast(parameter, String)
        Dim count As Int32 = value
        Dim nounName As String = DirectCast(parameter, String)
        If count = 1 Then Return nounName

        ' A new English pluralization service is created on every call where the count is not 1.
        Dim pluralizer = System.Data.Entity.Design.PluralizationServices.PluralizationService.CreateService(Globalization.CultureInfo.GetCultureInfo("en-US"))

        If count = 1 Then
            Return nounName
        Else
            Return pluralizer.Pluralize(nounName)
        End If
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        ' One-way only: converting back throws.
        Throw New NotSupportedException()
    End Function
End Class
''' <summary>
''' Hides an element when the bound text is empty, Nothing or a single space.
''' </summary>
Public Class RowNameToVisibleConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim result As String

        ' CStr turns Nothing into "", so Nothing is hidden. Two or more spaces count as visible
        ' text.
        result = CStr(value)
        If result = " " Or result = "" Then
            Return Windows.Visibility.Collapsed
        Else
            Return Windows.Visibility.Visible
        End If
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
''' <summary>
''' Builds a Rect at the origin with the bound size.
''' </summary>
Public Class SizeToRectConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim size As Windows.Size
        Dim rect As Windows.Rect

        Try
            ' Nothing gives an empty 0x0 Size, so the Rect is empty. A value that is not a Size
            ' fails the cast, and the Catch uses a 100x100 rectangle instead.
            size = If(value Is Nothing, New Windows.Size, DirectCast(value, Windows.Size))
            rect = New Windows.Rect(size)
        Catch ex As Exception
            rect = New Windows.Rect(0, 0, 100, 100)
        End Try
        Return rect
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
Public Class StringLengthToVisibilityConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        Dim text As String

        Try
            ' Joining with "" turns Nothing into an empty string and numbers into text. So 0 gives
            ' "0", which is Visible, and a single space also has length 1.
            text = value & ""
            If text.Length > 0 Then
                Return Windows.Visibility.Visible
            Else
                Return Windows.Visibility.Collapsed
            End If
        Catch ex As Exception
            Return Windows.Visibility.Collapsed
        End Try


    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
Public Class TabIndexConverter : Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.Convert

        ' Adds the converter parameter to the bound value through late binding. Example: a value
        ' of 3 with parameter "10" gives 13.
        Return value + CInt(parameter)
    End Function
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
#End Region
End Namespace
