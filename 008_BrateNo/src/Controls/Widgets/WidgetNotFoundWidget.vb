Namespace BrateNo.Controls.Widgets
''' <summary>
''' This widget is used to tell them that the widget could not be found
''' </summary>
Public Class WidgetNotFoundWidget
    Inherits BrateNo.Controls.Core.AWidget

    ''' <summary>
    ''' Visual Basic implicitly calls the parameterless AWidget constructor before this body.
    ''' </summary>
    Public Sub New(ByVal loadData As Boolean)
        InitializeComponent()


    End Sub

    
End Class
End Namespace
