' Value converters for WPF bindings that turn bound data into Visibility values, booleans,
' margins, widths and a display sentence. Each class stands alone, with no fields, and WPF calls
' Convert whenever a binding's source changes. No converter supports ConvertBack, which always
' returns Nothing, so bindings that use these converters must be one-way. The multi-value
' converters read fixed positions in the values array, so the order of bindings in XAML matters.
' Several conversions are late-bound (Object to String or Boolean), and two converters consult
' CurrentUser for rights or department.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows
Imports System.Windows.Data
Imports BrateNo.eRecording.UI

Namespace BrateNo
Public Class EqualityVisibilityConverter
    Implements IMultiValueConverter

    ''' <summary>
    ''' Expects at least two values. The result counts as "equal" when either slot is null, when the
    ''' first value is missing or unset, when both values have the same type and compare equal, or
    ''' when their string forms match. The Boolean parameter decides which outcome is Visible: with
    ''' True, "A"/"A" gives Visible and "A"/"B" gives Collapsed, and with False the result flips.
    ''' </summary>
    Public Function Convert(values() As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IMultiValueConverter.Convert
        ' UnsetValue becomes an empty string, and an empty first value is treated as equal below,
        ' so until the binding resolves the element shows the parameter's equal-state.
        Dim val1 As String = If(values(0) Is DependencyProperty.UnsetValue, "", values(0))
        Dim val2 As String = If(values(1) Is DependencyProperty.UnsetValue, "", values(1))
        ' This conversion is late-bound, so the parameter may be a Boolean or a string such as
        ' "True".
        Dim shouldHaveBeenEqual As Boolean = parameter

        ' The type check runs before the late-bound = comparison, so values of different types
        ' skip it and fall through to the string comparison.
        If ((values(0) Is Nothing Or values(1) Is Nothing) OrElse
           ((values(0).GetType() Is values(1).GetType()) And Not values(0) Is DependencyProperty.UnsetValue AndAlso values(0) = values(1))) OrElse
           (val1 = "" Or val1 = val2) Then

            Return If(shouldHaveBeenEqual, Visibility.Visible, Visibility.Collapsed)
        Else
            Return If(Not shouldHaveBeenEqual, Visibility.Visible, Visibility.Collapsed)
        End If
    End Function

    Public Function ConvertBack(value As Object, targetTypes() As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object() Implements IMultiValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class VendorAndDateDisplayConverter
    Implements IMultiValueConverter

    Public Function Convert(values() As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IMultiValueConverter.Convert
        ' values(0) is the vendor name and values(1) the record date; unset entries become an
        ' empty name and a null date.
        Dim wn As Object = If(values(0) IsNot DependencyProperty.UnsetValue, values(0), "")
        Dim vendorName As String = wn
        Dim recordDate As DateTime? = If(values(1) IsNot DependencyProperty.UnsetValue, values(1), Nothing)
        Dim displayMessage As String

        '2017 12/19 AINT-1225
        If recordDate Is Nothing Then
            ' Without a date only the vendor is shown, for example "Submitted via X".
            displayMessage = "Submitted via " + vendorName
        Else
            ' The t in "at" is escaped because t is the AM/PM format specifier. Day name and
            ' designator come from the current culture. Example: a Tuesday at 15:05 with vendor X
            ' gives "Submitted on Tuesday at 3:05 PM via X".
            displayMessage = "Submitted on " + recordDate.Value.ToString("dddd") + recordDate.Value.ToString(" a\t h:mm tt via ") + vendorName
        End If

        Return displayMessage
    End Function

    Public Function ConvertBack(value As Object, targetTypes() As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object() Implements IMultiValueConverter.ConvertBack
        Return Nothing
    End Function

    ''' <summary>
    ''' Appends an English ordinal suffix to the day of month: 22 gives "22nd", while 11, 12 and 13
    ''' are not listed and so get "th".
    ''' </summary>
    Private Function GetDayWithSuffix(unformattedDate As DateTime) As String
        Dim formattedDay As String
        ' The Integer day is turned into text, so Select Case compares strings.
        Dim day As String = unformattedDate.Day

        Select Case day
            Case "1", "21", "31"
                formattedDay = day + "st"
            Case "2", "22"
                formattedDay = day + "nd"
            Case "3", "23"
                formattedDay = day + "rd"
            Case Else
                formattedDay = day + "th"
        End Select

        Return formattedDay
    End Function
End Class

Public Class EmptySetVisibilityConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Anything that is not an ICollection, null included, gives Collapsed; only a collection
        ' with at least one item gives Visible.
        Dim curSet As ICollection = TryCast(value, ICollection)

        If curSet IsNot Nothing AndAlso curSet.Count > 0 Then
            Return Visibility.Visible
        Else
            Return Visibility.Collapsed
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class DocApprovedConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' A null Boolean? (no decision yet) is treated as False by If, so only an explicit True
        ' returns True.
        Dim val As Boolean? = CType(value, Boolean?)

        If val Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class DocApprovedVisibilityConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' As in DocApprovedConverter, null and False both give Collapsed.
        Dim val As Boolean? = CType(value, Boolean?)

        If val Then
            Return Visibility.Visible
        Else
            Return Visibility.Collapsed
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class DocRejectedConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Comparing a null Boolean? with False yields null, which If treats as false. So only an
        ' explicit False counts as rejected, and null is neither approved nor rejected.
        Dim val As Boolean? = CType(value, Boolean?)

        If val = False Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class DocRejectedVisibilityConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Null is handled as in DocRejectedConverter: only an explicit False gives Visible.
        Dim val As Boolean? = CType(value, Boolean?)

        If val = False Then
            Return Visibility.Visible
        Else
            Return Visibility.Collapsed
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class ProcessGlowMarginConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' This is a late-bound conversion: True gives a 20-unit left margin and False a 70-unit
        ' one.
        Dim val As Boolean = value

        If val Then
            Return New Thickness(20, 0, 0, 0)
        Else
            Return New Thickness(70, 0, 0, 0)
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class ProcessWidthConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Returns a boxed Integer width: 95 for True, 170 for False.
        Dim val As Boolean = value

        If val Then
            Return 95
        Else
            Return 170
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class RecordDateEnabledConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Returns Nothing in the designer, so CurrentUser is not queried at design time.
        If DesignerProperties.GetIsInDesignMode(New DependencyObject) Then Return Nothing

        ' The parameter picks the right: "Time" checks the time-edit right, while "Date" or any
        ' other value checks the date-edit right.
        If parameter = "Date" Then
            Return CurrentUser.HasRights("eRecording_AllowEditRecordDate")
        ElseIf parameter = "Time" Then
            Return CurrentUser.HasRights("eRecording_AllowEditRecordTime")
        Else
            Return CurrentUser.HasRights("eRecording_AllowEditRecordDate")
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class

Public Class RejectedWarningVisibiltyConverter
    Implements IMultiValueConverter

    Public Function Convert(values() As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IMultiValueConverter.Convert
        ' show becomes True if any PackageStates entry is not Rejected or any string equals the
        ' current user's department. Entries of other types, such as UnsetValue, are ignored.
        Dim show As Boolean = False
        For Each Obj As Object In values
            If TypeOf Obj Is PackageStates Then
                show = show Or Obj <> PackageStates.Rejected
            ElseIf TypeOf Obj Is String Then
                show = show Or Obj = CurrentUser.CurrentDept
            End If
        Next
        ' The warning appears only when nothing set show. For example, Rejected plus another
        ' department gives Visible, while the user's own department gives Collapsed. An empty
        ' values array also gives Visible.
        If Not show Then
            Return Visibility.Visible
        Else
            Return Visibility.Collapsed
        End If
    End Function

    Public Function ConvertBack(value As Object, targetTypes() As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object() Implements IMultiValueConverter.ConvertBack
        Return Nothing

    End Function
End Class

Public Class ValueEmptyToVisibilityConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.Convert
        ' Unset becomes an empty string. A null value also compares equal to "" in VB string
        ' comparison, so both give Collapsed.
        Dim val As String = If(value Is DependencyProperty.UnsetValue, "", value)

        If val = "" Then
            Return Visibility.Collapsed
        Else
            Return Visibility.Visible
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class
End Namespace
