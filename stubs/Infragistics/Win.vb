' Stand-in for Infragistics WinForms shared types (Infragistics.Win): appearances, alignment and style enums,
' value list items. An Appearance is applied to the control it is given to (alignment, colours, bold font).

Namespace Infragistics.Win

    Public Enum HAlign
        [Default]
        Left
    End Enum

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        InsetSoft
        Rounded1
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Button3D
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum Alpha
        [Default]
        Transparent
    End Enum

    Public Class FontData
        Public Property Bold As DefaultableBoolean
    End Class

    Public Class Appearance
        Public Property TextHAlign As HAlign
        Public Property ImageHAlign As HAlign
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderAlpha As Alpha
        Public ReadOnly Property FontData As New FontData

        Friend Shared Function ToContent(a As HAlign, fallback As ContentAlignment) As ContentAlignment
            Return If(a = HAlign.Left, ContentAlignment.MiddleLeft, fallback)
        End Function

        ''' <summary>Gives the control the appearance's colours and bold font.</summary>
        Friend Sub ApplyColors(c As Control)
            If BackColor <> Color.Empty Then c.BackColor = BackColor
            If ForeColor <> Color.Empty Then c.ForeColor = ForeColor
            If FontData.Bold = DefaultableBoolean.True Then c.Font = New Font(c.Font, FontStyle.Bold)
        End Sub
    End Class

    ''' <summary>An item of a list: the value it stands for and the text shown.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub
        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub
        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Overrides Function ToString() As String
            Return If(DisplayText, If(DataValue Is Nothing, "", DataValue.ToString()))
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                ' Setting colours or alignment through this getter, as in Appearance.BackColor =
                ' x, changes nothing on the control in this stub, unlike Infragistics, where such
                ' changes show; only assigning a whole Appearance applies it.
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = value
                If value IsNot Nothing Then
                    TextAlign = Appearance.ToContent(value.TextHAlign, TextAlign)
                    ImageAlign = Appearance.ToContent(value.ImageHAlign, ImageAlign)
                    value.ApplyColors(Me)
                End If
            End Set
        End Property
    End Class

    Public Class UltraButton
        Inherits Button

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = value
                If value IsNot Nothing Then
                    TextAlign = Appearance.ToContent(value.TextHAlign, TextAlign)
                    ImageAlign = Appearance.ToContent(value.ImageHAlign, ImageAlign)
                    value.ApplyColors(Me)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The style is only stored here and the button keeps its standard look, unlike
        ''' Infragistics, where it changes how the button is drawn.
        ''' </summary>
        Public Property ButtonStyle As UIElementButtonStyle
    End Class

End Namespace
