' Holds one dashboard widget placement and turns it into a UserDashboardWidgetEntity through
' GetEntity, which assigns the fields one by one.
Namespace AlbeTec.POCO
Partial Public Class UserDashboardLoader

	Public Property Id() As Long
	Public Property DashboardId() As Long
	Public Property UserId() As Int32?
	Public Property DocumentName() As String
	Public Property DisplayStack() As Int32
	Public Property DisplayIndex() As Int32
	Public Property InternalKey() As Int32
	Public Property WidgetId() As Int32

	''' <summary>
	''' Builds a new entity on each call and sets no InternalKey on it, so that value stays behind
	''' on this object.
	''' </summary>
	Public Function GetEntity() As Entities.UserDashboardWidgetEntity
		Dim Entity As New Entities.UserDashboardWidgetEntity
		Entity.Id = Id
		Entity.DashboardId = DashboardId
		Entity.UserId = UserId
		Entity.DocumentName = DocumentName
		Entity.DisplayStack = DisplayStack
		Entity.DisplayIndex = DisplayIndex
		Entity.WidgetId = WidgetId
		Return Entity
	End Function

End Class
End Namespace
