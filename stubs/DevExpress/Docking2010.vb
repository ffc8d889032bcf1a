' Stand-in for DevExpress.XtraBars.Docking2010 (the widget view's document): the tile that holds one
' dashboard widget, its height in its column and whether the user may resize it.
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Docking2010.Views.Widget

    Public Class DocumentProperties
        Public Property AllowResize As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>One tile of the widget view: its caption and control; its height is the control's.</summary>
    Public Class Document
        Public Property Caption As String
        Public Property ControlName As String
        Public Property Control As Control
        Public ReadOnly Property Properties As New DocumentProperties

        Public Property Height As Integer
            Get
                Return If(Control Is Nothing, 0, Control.Height)
            End Get
            Set(value As Integer)
                If Control IsNot Nothing Then Control.Height = value
            End Set
        End Property
    End Class

End Namespace
