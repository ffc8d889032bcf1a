Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Entities
Public Class WidgetEntity
    ''' <summary>
    ''' The unique Identifier for the widget
    ''' </summary>
    Public Property Id As Long
    ''' <summary>
    ''' The name of the widget
    ''' </summary>
    Public Property Name As String
    ''' <summary>
    ''' Held as a String, unlike the Long Id above.
    ''' </summary>
    Public Property ViewSecurityKeyId As String
    Public Property InternalKey As WidgetControls ' Some widgets provide their functionality only via internal code in the BrateNo product
End Class
End Namespace
