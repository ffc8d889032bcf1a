' Settable data bag naming a DocumentAPIMethods action and the inputs it works with. Nullable
' dates and document id can stay unset, strings default to Nothing, and IncludeImages defaults to
' False.
Namespace BrateNo.Common.Events.Args
    Public Class DocumentAPIBackgroundWorkerEventArgs

        Public Sub New()
        End Sub

        Public Property ActionItem As Enums.DocumentAPIMethods
        Public Property BeginDate As Nullable(Of Date)
        Public Property DocumentId As Nullable(Of Integer)
        Public Property DocumentNumber As String
        Public Property EndDate As Nullable(Of Date)
        Public Property FileNumber As String
        Public Property InstrumentCode As String
        Public Property IncludeImages As Boolean
        Public Property Source As Integer

    End Class
End Namespace
