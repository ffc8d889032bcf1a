' Holds a dashboard record and a widget placement record. The placement type can be copied into a
' UserDashboardWidgetEntity through GetEntity.
Namespace BrateNo.Common.POCO

    Public Class UserDashboard

        Public Property Id As Long
        Public Property Name As String
        Public Property UserId As Nullable(Of Integer)

    End Class

    Public Class UserDashboardLoader

        Public Property Id As Long
        Public Property DashboardId As Long
        Public Property UserId As Nullable(Of Integer)
        Public Property DocumentName As String
        Public Property DisplayStack As Integer
        Public Property DisplayIndex As Integer
        Public Property InternalKey As Integer
        Public Property WidgetId As Integer

        ''' <summary>
        ''' Builds a new entity by copying each property one by one, except InternalKey, which is
        ''' not carried over.
        ''' </summary>
        Public Function GetEntity() As Entities.UserDashboardWidgetEntity

            Dim Entity As New Entities.UserDashboardWidgetEntity
            Entity.Id = Me.Id
            Entity.DashboardId = Me.DashboardId
            Entity.UserId = Me.UserId
            Entity.DocumentName = Me.DocumentName
            Entity.DisplayStack = Me.DisplayStack
            Entity.DisplayIndex = Me.DisplayIndex
            Entity.WidgetId = Me.WidgetId

            Return Entity

        End Function

    End Class

End Namespace
