' Exception for label loading failures, whose constructor takes only the message, so LabelFilename
' must be assigned separately.
Namespace BrateNo.Common
    Public Class LabelLoadingException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Property LabelFilename As String

    End Class
End Namespace
