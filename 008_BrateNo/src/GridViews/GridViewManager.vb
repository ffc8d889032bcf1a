' Stores and applies per-user RadGridView layouts in the GridViews table, keyed by view type, user
' and name. Saving serializes the grid through TelerikGridViewProvider and upserts the row, and
' loading reads the row back and applies it. The built-in names Party, City and Rural also get
' default layouts from DXToTelerik when nothing is saved or a default is restored.
Imports BrateNo.GridViews.Providers
Imports BrateNo.GridViews.Converters

Namespace BrateNo.GridViews
Public Class GridViewManager
	''' <summary>
	''' Built-in names come first, then the current user's saved names for this view type in name
	''' order; Union drops exact duplicates, so a saved "City" appears once.
	''' </summary>
	Public Function GetUserGridViewList(viewType As GridViewTypeEnum) As IEnumerable(Of String)
		Dim defaultGrids As New List(Of String)
		defaultGrids.Add("Party")
		defaultGrids.Add("City")
		defaultGrids.Add("Rural")
		Dim DC As New ServerDataDC
		Dim result = From v In DC.GridViews
					 Where v.UserID = CurrentUser.UserID And v.GridViewTypeID = viewType
					 Select v.Name
					 Order By Name

		Return (defaultGrids).Union(result)
	End Function
	''' <summary>
	''' Returns False instead of throwing when serializing or writing fails.
	''' </summary>
	Public Function SaveGridView(grid As Telerik.Windows.Controls.RadGridView, viewType As GridViewTypeEnum, name As String) As Boolean
		Try
			Dim provider As New TelerikGridViewProvider
			Dim layout = provider.GetGridLayout(grid)
			SaveLayoutToDB(viewType, name, layout)
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function
	Public Function LoadGridView(grid As Telerik.Windows.Controls.RadGridView, viewType As GridViewTypeEnum, name As String) As Boolean
		Dim provider As New TelerikGridViewProvider
		Dim readLayout As String
		If name Is Nothing Then
			name = "Party"
		End If
		readLayout = LoadLayoutFromDB(viewType, name)
		' A saved row wins over the default. Without one, only the three built-in names, matched
		' case-insensitively, get a default, and any other name returns False without touching the
		' grid.
		If Not String.IsNullOrWhiteSpace(readLayout) Then
			provider.SetGridLayout(grid, readLayout)
			Return True
		Else
			Dim converter As New DXToTelerik
			Select Case name.ToLower
				Case "party"
					readLayout = converter.GetConvertedDefault(ViewTypeEnum.PartyView)
				Case "city"
					readLayout = converter.GetConvertedDefault(ViewTypeEnum.CityView)
				Case "rural"
					readLayout = converter.GetConvertedDefault(ViewTypeEnum.RuralView)
				Case Else
					Return False
			End Select
			provider.SetGridLayout(grid, readLayout)
			Return True
		End If
	End Function
	Public Function RestoreDefaultView(grid As Telerik.Windows.Controls.RadGridView, viewType As GridViewTypeEnum, name As String)
		Dim converter As New DXToTelerik
		Dim defaultLayout As String
		Select Case name.ToLower
			Case "party"
				defaultLayout = converter.GetConvertedDefault(ViewTypeEnum.PartyView)
			Case "city"
				defaultLayout = converter.GetConvertedDefault(ViewTypeEnum.CityView)
			Case "rural"
				defaultLayout = converter.GetConvertedDefault(ViewTypeEnum.RuralView)
			Case Else
				Exit Function
		End Select
		Dim provider As New TelerikGridViewProvider
		provider.SetGridLayout(grid, defaultLayout)
		' Saving here overwrites the stored layout for this name, so later loads also get the
		' default.
		SaveGridView(grid, viewType, name)
	End Function
	Private Function LoadLayoutFromDB(viewType As GridViewTypeEnum, name As String) As String
		Dim DC As New ServerDataDC
		Dim result = (From v In DC.GridViews
					  Where v.GridViewTypeID = viewType And v.Name = name And v.UserID = CurrentUser.UserID
					  Select v.ViewData).Take(1)
		' Nothing when no row matches, which LoadGridView treats as no saved layout.
		Return result.FirstOrDefault
	End Function
	Private Sub SaveLayoutToDB(viewType As GridViewTypeEnum, name As String, layout As String)
		Dim DC As New ServerDataDC
		Dim result = From v In DC.GridViews
					 Where v.GridViewTypeID = viewType And v.UserID = CurrentUser.UserID And v.Name = name
		Dim gv As GridView
		' Updates the matching row in place or inserts a new one, and SubmitChanges commits either
		' path.
		If result.Any Then
			result.FirstOrDefault.ViewData = layout
		Else
			gv = New GridView With {.GridViewTypeID = viewType, .Name = name, .UserID = CurrentUser.UserID, .ViewData = layout}
			DC.GridViews.InsertOnSubmit(gv)
		End If
		DC.SubmitChanges()
	End Sub
End Class
End Namespace
