Imports BrateNo.Common.Enums

Namespace BrateNo.Controls.Core
    ''' <summary>
    ''' The base of the dashboard widgets: a control shown in one tile (WidgetDocument) of the
    ''' dashboard, with a user view and, for widgets that have one, a configuration view.
    ''' </summary>
    Public Class AWidget
        Inherits UserControl

        ''' <summary>The dashboard tile that shows this widget; Nothing until the dashboard places it.</summary>
        Public Property WidgetDocument As DevExpress.XtraBars.Docking2010.Views.Widget.Document

        ''' <summary>Colours the widget's designer sets; applied when the widget loads.</summary>
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

        Public Property DisplayViewHeight As Integer
        Public Property ConfigureViewHeight As Integer
        Public Property ControlType As WidgetControls
        ''' <summary>The right a user needs to configure the widget.</summary>
        Public Property ConfigureSecurityKey As String
        Public Property Caption As String
        Public Property AllowResize As Boolean

        ''' <summary>Whether the widget opens in its configuration view when it is added to a dashboard.</summary>
        Public Overridable ReadOnly Property ShowConfigOnAddNew As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Whether the current user may open the widget's configuration view.</summary>
        Public Overridable ReadOnly Property IsConfigurable As Boolean
            Get
                Return Not String.IsNullOrEmpty(ConfigureSecurityKey) AndAlso CurrentUser IsNot Nothing AndAlso CurrentUser.HasRights(ConfigureSecurityKey)
            End Get
        End Property

        ''' <summary>Lets the user resize the tile when the widget allows it.</summary>
        Public Sub SetAllowResizeDocument()
            If WidgetDocument IsNot Nothing Then
                WidgetDocument.Properties.AllowResize = If(AllowResize, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            End If
        End Sub

        Public Overridable Sub ShowConfiguration()
        End Sub

        Public Overridable Sub ShowUserView()
        End Sub

        ''' <summary>Called once the dashboard has set the widget's saved properties.</summary>
        Public Overridable Sub HandleLayoutLoaded()
        End Sub

        ''' <summary>Called after the dashboard is laid out; isEnabled is False while the dashboard is locked.</summary>
        Public Overridable Sub PostLoadLayoutProcessing(ByVal isEnabled As Boolean)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            Appearance.ApplyTo(Me)
            MyBase.OnLoad(e)
        End Sub

    End Class
End Namespace
