' Text annotation that carries an arbitrary Tag object, which starts as a new empty Object rather
' than Nothing.
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI

Namespace BrateNo
Public Class LayoutAnnotation
    Inherits TextAnnotation
    Private mTag As New Object
    Public Property Tag() As Object
        Get
            Return mTag
        End Get
        Set(ByVal value As Object)
            mTag = value
        End Set
    End Property
End Class
End Namespace
