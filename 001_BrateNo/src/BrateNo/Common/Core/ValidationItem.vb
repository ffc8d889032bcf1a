Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core
    ''' <summary>
    ''' One message of a validation run, with how severe it is. A message given without a
    ''' severity counts as an error.
    ''' </summary>
    Public Class ValidationItem

        Public Sub New()
        End Sub

        Public Sub New(message As String, Optional severity As ErrorSeverity = ErrorSeverity.Error, Optional code As Integer = 0)
            Me.Message = message
            Me.Severity = severity
            Me.Code = code
        End Sub

        Public Property Message As String
        Public Property Severity As ErrorSeverity
        Public Property Code As Integer

        Public Overrides Function ToString() As String
            Return Message
        End Function

    End Class
End Namespace
