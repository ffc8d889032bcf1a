' Builds colour sets for application windows as WindowTheme objects made of WPF brushes. Each
' private builder in ThemeManager creates a fresh WindowTheme and fills it with solid and
' linear-gradient brushes for group areas, detail areas and buttons. DefaultTheme hands out the
' beach set, built anew on every read, so separate reads never share brush objects.
Imports System.ComponentModel
Imports System.Windows.Media

Namespace BrateNo.Themes
Public Class ThemeManager
    Implements INotifyPropertyChanged


    Private Function GetBeach() As WindowTheme
        Dim theme As New WindowTheme

        theme.GroupBackground = New SolidColorBrush(Color.FromArgb(255, 199, 192, 183))
        theme.GroupHeaderBackground = New SolidColorBrush(Color.FromArgb(255, 17, 118, 176))
        ' The same brush object serves both properties, so the group and detail areas always paint
        ' one colour.
        theme.DetailBackground = theme.GroupBackground
        theme.DetailBackgroundDark = New SolidColorBrush(Color.FromArgb(255, 159, 147, 132))
        theme.DetailFieldBackground = New SolidColorBrush(Colors.White)
        theme.DetailForeground = New SolidColorBrush(Color.FromArgb(255, 73, 67, 56))
        theme.DetailFieldBorder = New SolidColorBrush(Color.FromArgb(255, 163, 153, 139))

        ' Four stops with a sharp step between offsets 0.49 and 0.51 give a two-tone face with a
        ' hard line at mid-height; angle 90 runs the gradient from top to bottom.
        Dim bg As New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 188, 180, 169), 0))
        bg.Add(New GradientStop(Color.FromArgb(255, 171, 161, 147), 0.49))
        bg.Add(New GradientStop(Color.FromArgb(255, 161, 149, 134), 0.51))
        bg.Add(New GradientStop(Color.FromArgb(255, 147, 137, 117), 1))
        theme.ButtonBackground = New LinearGradientBrush(bg, 90)

        ' The pressed face uses only the two outer colours with their offsets swapped, lighter at
        ' 1 and darker at 0, so its shading runs opposite to ButtonBackground.
        bg = New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 188, 180, 169), 1))
        bg.Add(New GradientStop(Color.FromArgb(255, 147, 137, 117), 0))
        theme.ButtonPressedBackground = New LinearGradientBrush(bg, 90)

        Return theme
    End Function

    Private Function GetLightBlue() As WindowTheme
        Dim theme As New WindowTheme

        Dim c1 = Color.FromArgb(255, 223, 236, 255)
        Dim c2 = Color.FromArgb(255, 179, 213, 255)

        ' The two-colour constructor with angle 90 fades from c1 at the top to c2 at the bottom.
        theme.GroupBackground = New LinearGradientBrush(c1, c2, 90)
        theme.GroupHeaderBackground = New SolidColorBrush(Color.FromArgb(255, 136, 189, 255))
        theme.DetailBackground = theme.GroupBackground
        theme.DetailBackgroundDark = New SolidColorBrush(Color.FromArgb(255, 108, 128, 151))
        theme.DetailFieldBackground = New SolidColorBrush(Colors.White)
        theme.DetailForeground = New SolidColorBrush(Color.FromArgb(255, 0, 81, 179))
        ' The border reuses the dark detail brush object rather than a copy of its colour.
        theme.DetailFieldBorder = theme.DetailBackgroundDark

        ' These button stops match GetBeach exactly, so both themes draw identical buttons.
        Dim bg As New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 188, 180, 169), 0))
        bg.Add(New GradientStop(Color.FromArgb(255, 171, 161, 147), 0.49))
        bg.Add(New GradientStop(Color.FromArgb(255, 161, 149, 134), 0.51))
        bg.Add(New GradientStop(Color.FromArgb(255, 147, 137, 117), 1))
        theme.ButtonBackground = New LinearGradientBrush(bg, 90)

        bg = New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 188, 180, 169), 1))
        bg.Add(New GradientStop(Color.FromArgb(255, 147, 137, 117), 0))
        theme.ButtonPressedBackground = New LinearGradientBrush(bg, 90)

        Return theme
    End Function

    Private Function GetRetroBlue() As WindowTheme
        Dim theme As New WindowTheme
        theme.GroupBackground = New SolidColorBrush(Color.FromArgb(255, 87, 130, 204))
        theme.GroupHeaderBackground = New SolidColorBrush(Color.FromArgb(255, 65, 97, 153))
        ' Detail areas swap the group colours: the detail background takes the header brush and
        ' field backgrounds take the group brush.
        theme.DetailBackground = theme.GroupHeaderBackground
        theme.DetailBackgroundDark = New SolidColorBrush(Colors.DarkGray)
        theme.DetailFieldBackground = theme.GroupBackground
        theme.DetailForeground = New SolidColorBrush(Colors.White)
        theme.DetailFieldBorder = New SolidColorBrush(Colors.Black)

        Dim bg As New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 70, 118, 198), 0))
        bg.Add(New GradientStop(Color.FromArgb(255, 62, 107, 182), 0.49))
        bg.Add(New GradientStop(Color.FromArgb(255, 55, 98, 170), 0.51))
        bg.Add(New GradientStop(Color.FromArgb(255, 45, 89, 158), 1))
        theme.ButtonBackground = New LinearGradientBrush(bg, 90)

        bg = New GradientStopCollection
        bg.Add(New GradientStop(Color.FromArgb(255, 70, 118, 198), 1))
        bg.Add(New GradientStop(Color.FromArgb(255, 45, 89, 158), 0))
        theme.ButtonPressedBackground = New LinearGradientBrush(bg, 90)

        Return theme
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler _
    Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' Each read calls GetBeach, so two reads return different WindowTheme objects with their own
    ''' brushes.
    ''' </summary>
    Public Property DefaultTheme As WindowTheme
        Get
            Return GetBeach()
        End Get
        Set(ByVal value As WindowTheme)

        End Set
    End Property

End Class

''' <summary>
''' Holds the brushes a window binds to; GroupHeaderForeground and ButtonForeground are set by none
''' of the three builders and so stay Nothing.
''' </summary>
Public Class WindowTheme
    Implements INotifyPropertyChanged

    Public Property GroupBackground As Brush
    Public Property GroupHeaderBackground As Brush
    Public Property GroupHeaderForeground As Brush
    Public Property DetailBackground As Brush
    Public Property DetailBackgroundDark As Brush
    Public Property DetailForeground As Brush
    Public Property DetailFieldBackground As Brush
    Public Property DetailFieldBorder As Brush
    Public Property ButtonBackground As Brush
    Public Property ButtonForeground As Brush
    Public Property ButtonPressedBackground As Brush

    Public Event PropertyChanged As PropertyChangedEventHandler _
    Implements INotifyPropertyChanged.PropertyChanged
End Class
End Namespace
