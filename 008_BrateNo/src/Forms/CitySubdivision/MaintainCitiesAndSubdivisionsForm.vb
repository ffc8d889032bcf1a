' Maintains a two-level tree of cities (level 0) and their subdivisions (level 1), loaded on a
' background worker and edited in memory until OK writes it to the database through OleDb. Each
' node's Tag holds its CityEntity or SubdivisionEntity, and an ID of 0 marks an item not yet
' stored. Label edits and the detail dialog record pending changes in three dictionaries keyed by
' database ID, and deletions go into a collection. _SaveCitiesAndSubs inserts new items, applies
' the recorded updates, logs renames against affected documents, runs the deletes, clears the
' pending state and publishes SubdivisionsSaved. Document-usage counts on Legals gate deletes and
' renames.
Imports System.Data.OleDb
Imports BrateNo.Common.Core
Imports BrateNo.Common.Events
Imports BrateNo.Services
Imports BrateNo.Common.Entities

Namespace BrateNo.Forms.CitySubdivision
Partial Public Class MaintainCitiesAndSubdivisionsForm



#Region "Public Methods"
    ''' <summary>
    ''' The worker is created after InitializeComponent, so the tree already exists when the
    ''' completion handler fills it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
		_formInitializationBackgroundWorker = New System.ComponentModel.BackgroundWorker()
		AddHandler _formInitializationBackgroundWorker.DoWork, AddressOf _formInitializationBackgroundWorker_DoWork
		AddHandler _formInitializationBackgroundWorker.RunWorkerCompleted, AddressOf _formInitializationBackgroundWorker_RunWorkerCompleted
		' Loading overlaps with the form being shown, so the tree stays empty until
		' RunWorkerCompleted runs; started from the UI thread, that event is raised back on the UI
		' thread.
		_formInitializationBackgroundWorker.RunWorkerAsync()

    End Sub
#End Region

#Region "Initialization Methods"
	''' <summary>
	''' Handlers are attached once in the constructor and detached after the first completion, so
	''' this worker runs only one load per form.
	''' </summary>
	Private ReadOnly _formInitializationBackgroundWorker As System.ComponentModel.BackgroundWorker

	''' <summary>
	''' Runs off the UI thread, so it only fetches and hands the list back through e.Result without
	''' touching any control.
	''' </summary>
	Private Sub _formInitializationBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Dim s As New LegalsService(SqlConnectionString)
		Dim result = s.GetCityEntities(True)
		e.Result = result
	End Sub
	Private Sub _formInitializationBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		' e.Result is read only when there was no error or cancellation, because reading Result
		' after a failed run throws; a result that is not a List(Of CityEntity) also becomes
		' Nothing and leaves the tree empty.
		Dim result = If(e.Error Is Nothing AndAlso Not e.Cancelled, TryCast(e.Result, List(Of CityEntity)), Nothing)
		If result IsNot Nothing Then
			' Passing a non-null list makes _LoadCitiesAndSubdivisions skip its own synchronous
			' service fetch.
			_LoadCitiesAndSubdivisions(result)
		End If
		' Detaching after completion means the worker keeps no references to this form's handlers.
		RemoveHandler _formInitializationBackgroundWorker.DoWork, AddressOf _formInitializationBackgroundWorker_DoWork
		RemoveHandler _formInitializationBackgroundWorker.RunWorkerCompleted, AddressOf _formInitializationBackgroundWorker_RunWorkerCompleted
	End Sub
#End Region

#Region "Private Methods"

	''' <summary>
	''' Gets CityID for currently selected city 
	''' </summary>
	''' <returns>City ID (0 if nothing is selected)</returns>
	''' <remarks>Added variable (bCitySubs) in frmMergeSubdivisions.designer(.vb) to control usage of other existing Merge process and to add new Merge process for City Subdivisions</remarks>
	Private Function _GetMergeCity() As Integer
		' Stays 0 when nothing is selected, which is what the merge form receives in that case.
		Dim result As Integer

		If TreeViewCitiesAndSubdivisions.SelectedNode IsNot Nothing Then
			Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode
			' A selected subdivision resolves to its parent city node, so merge works from either
			' tree level.
			If treeNode.Level = 1 Then treeNode = treeNode.Parent
			result = (CType(treeNode.Tag, CityEntity)).CityId

		End If
		Return result
	End Function

	''' <summary>
	''' Determines if city is used in any documents
	''' </summary>
	''' <param name="cityID">ID of city</param>
	''' <returns>True if used</returns>
	Private Function _IsCityUsed(ByVal cityID As Integer) As Boolean

		' Opens its own connection from DBConStr for each call, separate from the
		' SqlConnectionString used by the service.
		Dim thisCn As New OleDbConnection()
		Dim thisCmd As New OleDbCommand()
		Dim strSQL As String


		' Assigning the function name sets the return value, so the result is False unless the
		' count below is positive.
		_IsCityUsed = False

		' OleDb binds ? placeholders by position; the parameter name given below is only a label.
		strSQL = "SELECT Count(DocID) AS DocCount FROM Legals WHERE cityID = ?"

		With thisCn
			.ConnectionString = DBConStr
			.Open()
		End With

		With thisCmd
			.Connection = thisCn
			.CommandText = strSQL
			.Parameters.AddWithValue("@cityID", cityID)
			' Appending "" turns a null or DBNull scalar into a string and Val turns that into a
			' number, so an empty result gives 0 and False, while a count of 3 gives True.
			If Val(.ExecuteScalar & "") > 0 Then _IsCityUsed = True

			.Dispose()

		End With

		thisCn.Close()
		thisCn.Dispose()

	End Function

	''' <summary>
	''' Determines if subdivision is used in any documents
	''' </summary>
	''' <param name="subdivisionId">ID of subdivision</param>
	''' <returns>True if used</returns>
	Private Function _IsSubdivisionUsed(ByVal subdivisionId As Integer) As Boolean

		Dim thisCn As New OleDbConnection()
		Dim thisCmd As New OleDbCommand()
		Dim strSQL As String


		_IsSubdivisionUsed = False

		strSQL = "SELECT Count(DocID) AS DocCount FROM Legals WHERE SubdivisionID = ?"

		With thisCn
			.ConnectionString = DBConStr
			.Open()
		End With

		With thisCmd
			.Connection = thisCn
			.CommandText = strSQL
			.Parameters.AddWithValue("@SubdivisionID", subdivisionId)
			' Same conversion as the city check: one Legals row naming this subdivision gives a
			' count of 1 and returns True.
			If Val(.ExecuteScalar & "") > 0 Then _IsSubdivisionUsed = True

			.Dispose()
		End With

		thisCn.Close()
		thisCn.Dispose()

	End Function

	''' <summary>
	''' Sets the command text and its positional parameter values
	''' </summary>
	Private Shared Sub _SetCommand(ByVal cmd As OleDbCommand, ByVal sql As String, ByVal ParamArray values() As Object)
		' Clearing the parameters lets one command be reused for every statement in a save; values
		' bind in array order, so for "UPDATE Cities SET [CityName] = ? WHERE cityID = ?" the name
		' must come first as @p0 and the ID second as @p1.
		cmd.CommandText = sql
		cmd.Parameters.Clear()
		For i As Integer = 0 To values.Length - 1
			cmd.Parameters.AddWithValue("@p" & i, values(i))
		Next
	End Sub

	''' <summary>
	''' Populates tree view with list of cities and subdivisions
	''' </summary>
	Private Sub _LoadCitiesAndSubdivisions(ByVal cities As List(Of CityEntity))
		
		' Clearing first makes a reload after merge or save replace the nodes instead of appending
		' to them.
		TreeViewCitiesAndSubdivisions.Nodes.Clear()

		Dim c As CityEntity
		Dim s As SubdivisionEntity
		Dim thisTreeNode As TreeNode
		Dim rtn As TreeNode

		'get the list of cities from the db

		If cities Is Nothing Then
			' The merge and units paths pass Nothing, so the list is then fetched synchronously on
			' the UI thread.
			Dim legalsService As New Services.LegalsService(SqlConnectionString)
			cities = legalsService.GetCityEntities(True)
		End If

		' BeginUpdate and EndUpdate hold off repainting while all nodes are added.
		TreeViewCitiesAndSubdivisions.BeginUpdate()
		For Each c In cities
			' The key is "C" plus the ID, so city 12 gets key "C12", which the lookup below uses
			' to find its node.
			thisTreeNode = TreeViewCitiesAndSubdivisions.Nodes.Add("C" & c.CityId, c.CityName)
			With thisTreeNode
				.ImageKey = "city"
				.SelectedImageKey = "city"
				.Tag = c
			End With

			' Subdivisions are sorted by name ascending within each city; cities keep the order
			' the service returned.
			For Each s In (From q In c.Subdivisions Order By q.Name Ascending).ToList
				rtn = TreeViewCitiesAndSubdivisions.Nodes("C" & c.CityId)
				' Subdivision keys follow the same pattern, "S" plus the subdivision ID.
				thisTreeNode = rtn.Nodes.Add("S" & s.SubdivisionId, s.Name)
				With thisTreeNode
					.ImageKey = "subdiv"
					.SelectedImageKey = "subdiv"
					.Tag = s
				End With
			Next
		Next
		TreeViewCitiesAndSubdivisions.EndUpdate()
	End Sub

	''' <summary>
	''' Saves new and updated cities and subdivisions, and deletes removed items.
	''' </summary>
	Private Sub _SaveCitiesAndSubs()

		' One connection and one command serve every statement of the save; the Finally block
		' disposes them even when a statement throws, and the exception still reaches the caller.
		Dim thisCn As New OleDbConnection()
		Dim thisCmd As New OleDbCommand()
		Dim strSQL As String
		Dim cityID, subID As Integer
		Try
		With thisCn
			.ConnectionString = DBConStr
			.Open()

		End With

		With thisCmd
			.Connection = thisCn
		End With

		' First pass, in tree order: insert new cities and subdivisions and rename existing
		' cities; a top-level node whose Tag is not a CityEntity is skipped together with its
		' subdivisions.
		For Each treeNode As TreeNode In TreeViewCitiesAndSubdivisions.Nodes
			Dim myCity = TryCast(treeNode.Tag, CityEntity)
			If myCity IsNot Nothing Then
				cityID = myCity.CityId
				Dim cityName = treeNode.Text
				' CityId 0 marks a city that has not been inserted yet.
				If cityID = 0 Then
					'insert
					strSQL = "INSERT INTO Cities ([CityName]) VALUES (?)"
					_SetCommand(thisCmd, strSQL, If(cityName, String.Empty))
					thisCmd.ExecuteNonQuery()
					' The new ID is read back by name, which depends on the city-name duplicate
					' test in AfterLabelEdit.
					strSQL = "SELECT cityID FROM Cities WHERE CityName = ?"
					_SetCommand(thisCmd, strSQL, If(cityName, String.Empty))
					cityID = Val(thisCmd.ExecuteScalar & "")
					' Storing the ID in the entity lets the subdivision inserts below use it and
					' makes a later save treat this city as existing.
					myCity.CityId = cityID
				Else
					'update
					If _cityUpdates.ContainsKey(cityID) Then
						' The event log is written before the UPDATE so it can still read the old
						' city name from the database.
						_RecordCityEventLog(cityID, _cityUpdates(cityID))
						strSQL = "UPDATE Cities SET [CityName] = ? WHERE cityID = ?"
						_SetCommand(thisCmd, strSQL, If(cityName, String.Empty), cityID)
						thisCmd.ExecuteNonQuery()
					End If
				End If

				' Subdivisions of a city just inserted get the ID that was read back above.
				For Each subNode As TreeNode In treeNode.Nodes
					Dim mySub = TryCast(subNode.Tag, SubdivisionEntity)

					If mySub IsNot Nothing Then
						subID = mySub.SubdivisionId
						Dim subName = subNode.Text

						If subID = 0 Then
							'insert
							mySub.Name = subName

							'JurisdictionID may be null or zero, but we only want to update it if it is non-zero.  
							If mySub.JurisdictionId <> 0 Then
								' Comparing a null JurisdictionId with 0 yields Nothing, which If
								' treats as False, so both null and 0 take the Else insert that
								' leaves out the JurisdictionID column.
								strSQL = "INSERT INTO Subdivisions ([cityID], [SubdivisionName], [SubCode], [Twp], [Sec], [Rge], [Condo], [JurisdictionID], [Notes]) " & _
									"VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
								' Argument order must follow the column list; null text fields go
								' in as empty strings and a null Condo as False.
								_SetCommand(thisCmd, strSQL, cityID, If(mySub.Name, String.Empty), If(mySub.Code, String.Empty), If(mySub.Twp, String.Empty), If(mySub.Sec, String.Empty), If(mySub.Rge, String.Empty), If(mySub.Condo, False), mySub.JurisdictionId.Value, If(mySub.Notes, String.Empty))
							Else
								strSQL = "INSERT INTO Subdivisions ([cityID], [SubdivisionName], [SubCode], [Twp], [Sec], [Rge], [Condo], [Notes]) " & _
									"VALUES (?, ?, ?, ?, ?, ?, ?, ?)"
								_SetCommand(thisCmd, strSQL, cityID, If(mySub.Name, String.Empty), If(mySub.Code, String.Empty), If(mySub.Twp, String.Empty), If(mySub.Sec, String.Empty), If(mySub.Rge, String.Empty), If(mySub.Condo, False), If(mySub.Notes, String.Empty))
							End If

							thisCmd.ExecuteNonQuery()
							strSQL = "SELECT SubdivisionID FROM Subdivisions WHERE cityID = ? AND SubdivisionName = ?"
							_SetCommand(thisCmd, strSQL, cityID, If(subName, String.Empty))
							' The ID is read back by city and name, which the per-city duplicate
							' test in AfterLabelEdit keeps distinct in the tree.
							mySub.SubdivisionId = Val(thisCmd.ExecuteScalar & "")
							mySub.CityId = cityID
						End If
					End If
				Next
			End If
		Next

		'subdivision updates
		'now do in updates
		For Each subdivisionId In _subdivisionNameChanges.Keys
			' Logs run before the updates below so the old subdivision name can still be read; the
			' shown code adds a key to _subdivisionNameChanges only together with the same key in
			' _subdivisionUpdates, so this lookup finds the newest name.
			_RecordSubdivisionNameChangedEventLog(subdivisionId, _subdivisionUpdates(subdivisionId))
		Next

		'get a list of changes
		For Each uSubdivisionId In _subdivisionUpdates.Keys
			Dim mySub = New SubdivisionEntity()
			Dim found = False
			For Each treeNode As TreeNode In TreeViewCitiesAndSubdivisions.Nodes
				' found stops the outer loop once the inner Exit For has left the matching node's
				' entity in mySub.
				If found Then Exit For
				For Each subNode As TreeNode In treeNode.Nodes
					mySub = TryCast(subNode.Tag, SubdivisionEntity)
					' Copying the node text into the entity makes a label edit part of the saved
					' name.
					mySub.Name = subNode.Text


					If mySub IsNot Nothing Then
						If mySub.SubdivisionId = uSubdivisionId Then
							found = True
							Exit For
						End If
					End If
				Next
			Next

			'JurisdictionID may be null or zero, but we only want to update it if it is non-zero.  

			If mySub.JurisdictionId <> 0 Then
				' A non-zero jurisdiction is passed as a parameter; a null or zero one goes to the
				' Else statement, which sets the column to NULL.
				strSQL = "UPDATE Subdivisions SET [SubdivisionName] = ? , " & _
							"[SubCode] = ? , " & _
							"[Twp] = ? , " & _
							"[Rge] = ? , " & _
							"[Sec] = ? , " & _
							"[Notes] = ? , " & _
							"[Condo] = ? , " & _
							"[JurisdictionID] = ? WHERE SubdivisionID = ?"
				' Arguments follow the SET order here (Rge before Sec, then Notes and Condo),
				' which differs from the insert's column order.
				_SetCommand(thisCmd, strSQL, If(mySub.Name, String.Empty), If(mySub.Code, String.Empty), If(mySub.Twp, String.Empty), If(mySub.Rge, String.Empty), If(mySub.Sec, String.Empty), If(mySub.Notes, String.Empty), If(mySub.Condo, False), mySub.JurisdictionId.Value, mySub.SubdivisionId)
			Else
				strSQL = "UPDATE Subdivisions SET [SubdivisionName] = ? , " & _
							"[SubCode] = ? , " & _
							"[Twp] = ? , " & _
							"[Rge] = ? , " & _
							"[Sec] = ? , " & _
							"[Notes] = ? , " & _
							"[Condo] = ? , " & _
							"[JurisdictionID] = NULL WHERE SubdivisionID = ?"
				_SetCommand(thisCmd, strSQL, If(mySub.Name, String.Empty), If(mySub.Code, String.Empty), If(mySub.Twp, String.Empty), If(mySub.Rge, String.Empty), If(mySub.Sec, String.Empty), If(mySub.Notes, String.Empty), If(mySub.Condo, False), mySub.SubdivisionId)
			End If

			thisCmd.ExecuteNonQuery()
		Next

		' Deletes run last and only for nodes queued by btnDelete_Click, which queues only items
		' with a database ID and cities with no child nodes; the ImageKey tells the two kinds
		' apart.
		For Each treeNode As TreeNode In _itemsToDelete
			If treeNode.ImageKey.ToString = "city" Then
				'city
				strSQL = "DELETE FROM Cities WHERE cityID = ?"
				_SetCommand(thisCmd, strSQL, (CType(treeNode.Tag, CityEntity)).CityId)
				thisCmd.ExecuteNonQuery()
			ElseIf treeNode.ImageKey = "subdiv" Then
				'subdiv
				strSQL = "DELETE FROM Subdivisions WHERE SubdivisionID = ?"
				_SetCommand(thisCmd, strSQL, (CType(treeNode.Tag, SubdivisionEntity)).SubdivisionId)
				thisCmd.ExecuteNonQuery()
			End If
		Next
		' Clearing the lists stops a second save in the same session, such as from the units path,
		' from repeating these deletes, updates and event logs.
		_itemsToDelete.Clear()
		_cityUpdates.Clear()
		_subdivisionUpdates.Clear()
		_subdivisionNameChanges.Clear()

		Finally
		' Clearing of the pending lists sits inside the Try, so a failed save skips it and keeps
		' them for the next attempt.
		thisCmd.Dispose()
		thisCn.Close()
		thisCn.Dispose()
		End Try

		' Published after the Try block, so it is reached only when every statement succeeded.
		AlbeTecModule.BrateNoEventAggregator.GetEvent(Of SubdivisionsSaved)().Publish(-1)
	End Sub

	''' <summary>
	''' Works only on a level-1 node: copies the entity into the detail dialog, compares the result
	''' on OK, records a pending update, then writes the values back into the entity and node.
	''' </summary>
	Private Sub EditSubdivision()
		'open subdivision page
		Dim enableControls = If((TreeViewCitiesAndSubdivisions.SelectedNode IsNot Nothing AndAlso TreeViewCitiesAndSubdivisions.SelectedNode.Level = 1), 1, 0)
		If enableControls Then
			Dim mySub = TryCast(TreeViewCitiesAndSubdivisions.SelectedNode.Tag, SubdivisionEntity)
			If mySub IsNot Nothing Then
				Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode.Parent
				Using myFrm As New MaintainSubdivisionDetailsForm(False, treeNode.Text)
					myFrm.LoadJurisdictions()

					myFrm.txtSubName.Text = mySub.Name
					myFrm.txtSubCode.Text = mySub.Code
					' A null Condo is shown unchecked.
					myFrm.chkCondo.Checked = If((mySub.Condo.HasValue AndAlso mySub.Condo.Value), 1, 0)
					myFrm.txtTwp.Text = mySub.Twp
					myFrm.txtRge.Text = mySub.Rge
					myFrm.txtSec.Text = mySub.Sec
					myFrm.NotesTextBox.Text = mySub.Notes

					' The combo box is preselected only for a non-zero jurisdiction, using the ID
					' as a string.
					If mySub.JurisdictionId IsNot Nothing AndAlso mySub.JurisdictionId <> 0 Then
						myFrm.cboJurisdictionCode.SelectedValue = mySub.JurisdictionId.Value.ToString()
					End If

					If myFrm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
						Dim subName = myFrm.txtSubName.Text
						Dim subCode = myFrm.txtSubCode.Text

						Dim subJurisdictionCode = myFrm.cboJurisdictionCode.SelectedValue
						' The If takes type Integer, so Nothing becomes 0: an empty selection
						' stores 0, which the save writes as a NULL JurisdictionID.
						Dim subJurisdictionCodeInt = If(Not String.IsNullOrWhiteSpace(subJurisdictionCode), CType(subJurisdictionCode, Integer), Nothing)

						Dim subCondo = myFrm.chkCondo.Checked

						Dim subTwp = myFrm.txtTwp.Text
						Dim subRge = myFrm.txtRge.Text
						Dim subSec = myFrm.txtSec.Text

						'check if entity has been updated

						If Not mySub.Name.Equals(subName, StringComparison.OrdinalIgnoreCase) Or _
														If(Not mySub.Code Is Nothing AndAlso mySub.Code.Equals(subCode, StringComparison.OrdinalIgnoreCase), 0, 1) Or _
														If((mySub.Condo.HasValue AndAlso mySub.Condo.Value = subCondo), 0, 1) Or _
														Not String.Equals(mySub.Twp, subTwp, StringComparison.OrdinalIgnoreCase) Or _
														Not String.Equals(mySub.Rge, subRge, StringComparison.OrdinalIgnoreCase) Or _
														Not String.Equals(mySub.Sec, subSec, StringComparison.OrdinalIgnoreCase) Or _
														(mySub.JurisdictionId Is Nothing OrElse mySub.JurisdictionId.Value <> subJurisdictionCodeInt) Then
							' Name comparisons ignore case, so renaming "Oak Park" to "OAK PARK"
							' with nothing else changed records no update; the stored value is the
							' new name, used later for the event log text.
							If _subdivisionUpdates.ContainsKey(mySub.SubdivisionId) Then
								_subdivisionUpdates(mySub.SubdivisionId) = subName
							Else
								_subdivisionUpdates.Add(mySub.SubdivisionId, subName)
							End If

							'check name specifically, track name updates separately
							If Not mySub.Name.Equals(subName, StringComparison.OrdinalIgnoreCase) Then
								'need to record this change also
								If _subdivisionNameChanges.ContainsKey(mySub.SubdivisionId) Then
									_subdivisionNameChanges(mySub.SubdivisionId) = subName
								Else
									_subdivisionNameChanges.Add(mySub.SubdivisionId, subName)
								End If
							End If
						End If

						' The entity and node are updated on every OK, whether or not a change was
						' recorded; the save reads these fields back through the node's Tag.
						mySub.Name = subName
						mySub.Code = subCode
						mySub.Condo = subCondo
						mySub.Twp = subTwp
						mySub.Rge = subRge
						mySub.Sec = subSec
						mySub.JurisdictionId = subJurisdictionCodeInt
						mySub.Notes = myFrm.NotesTextBox.Text
						TreeViewCitiesAndSubdivisions.SelectedNode.Tag = mySub
						TreeViewCitiesAndSubdivisions.SelectedNode.Text = mySub.Name
					End If
				End Using

			End If
		End If
	End Sub


#End Region

#Region "Event Handlers"
	''' <summary>
	''' A new city node gets no Tag and no key; AfterLabelEdit attaches a CityEntity with ID 0 when
	''' the edit ends.
	''' </summary>
	Private Sub btnAddCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCity.Click
		Dim newNode As New TreeNode

		' Produces "New City 1", "New City 2" and so on; the counter is per form instance and
		' never reset.
		newNode.Text = "New City " & _newCityID

		newNode.ImageKey = "city"
		newNode.SelectedImageKey = "city"
		TreeViewCitiesAndSubdivisions.Nodes.Add(newNode)
		_newCityID += 1
		TreeViewCitiesAndSubdivisions.SelectedNode = newNode
		' Starting the edit leads to AfterLabelEdit; if the label is left unchanged e.Label is
		' Nothing, which VB treats as equal to "", so that first branch still attaches the entity.
		newNode.BeginEdit()

	End Sub

	''' <summary>
	''' Counter for default names of added cities.
	''' </summary>
	Dim _newCityID As Integer = 1
	''' <summary>
	''' Holds removed tree nodes that already had a database ID, for deletion during the save.
	''' </summary>
	Dim _itemsToDelete As New Collection

	''' <summary>
	''' The selection resolves to its city, so a subdivision is added under the selected city or
	''' under the parent of the selected subdivision.
	''' </summary>
	Private Sub btnAddSubdiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSubdiv.Click
		Dim newNode As New TreeNode
		If Not TreeViewCitiesAndSubdivisions.SelectedNode Is Nothing Then
			Dim parentNode = TreeViewCitiesAndSubdivisions.SelectedNode
			If parentNode.Level = 1 Then parentNode = parentNode.Parent

			'the jurisdiction selector was not working in the "add subdivision" screen, passing a hard false
			Using myFrm As New MaintainSubdivisionDetailsForm(False, parentNode.Text)
				myFrm.LoadJurisdictions()

				If myFrm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
					Dim subName As String = myFrm.txtSubName.Text
					Dim subCode As String = myFrm.txtSubCode.Text

					Dim subJurisdictionCode = myFrm.cboJurisdictionCode.SelectedValue
					Dim subJurisdictionCodeInt = If(Not String.IsNullOrWhiteSpace(subJurisdictionCode), CType(subJurisdictionCode, Integer), Nothing)

					Dim subCondo As Boolean = myFrm.chkCondo.Checked

					Dim subTwp As String = myFrm.txtTwp.Text
					Dim subRge As String = myFrm.txtRge.Text
					Dim subSec As String = myFrm.txtSec.Text


					' Notes are trimmed on add; the other text fields are stored as typed.
					Dim subNotes As String = myFrm.NotesTextBox.Text.Trim()

					Dim mySub = New SubdivisionEntity()
					Dim parent = TryCast(parentNode.Tag, CityEntity)
					' The save sets CityId from the parent city again after insert, so 0 here is
					' replaced once the city has an ID.
					mySub.CityId = If(parent IsNot Nothing, parent.CityId, 0)
					mySub.Code = subCode
					mySub.Twp = subTwp
					mySub.Rge = subRge
					mySub.Sec = subSec
					mySub.JurisdictionId = subJurisdictionCodeInt
					mySub.Condo = subCondo
					mySub.Name = subName
					mySub.Notes = subNotes


					newNode.Text = subName
					newNode.Tag = mySub
					newNode.ImageKey = "subdiv"
					newNode.SelectedImageKey = "subdiv"
					' The node is added without a key, so it has no "S" key until the tree is
					' reloaded.
					parentNode.Nodes.Add(newNode)
					TreeViewCitiesAndSubdivisions.SelectedNode = newNode
				End If
			End Using
		End If

	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Close()
	End Sub

	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		If Not TreeViewCitiesAndSubdivisions.SelectedNode Is Nothing Then
			Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode
			Dim myID As Integer
			If treeNode.Level = 0 Then
				' A new city whose label was never edited has no Tag, so myID stays 0.
				If treeNode.Tag IsNot Nothing Then myID = DirectCast(treeNode.Tag, CityEntity).CityId
				' And does not short-circuit, so the usage query runs even when myID is 0; only
				' the myID > 0 term keeps that result from blocking.
				If myID > 0 And _IsCityUsed(myID) Then
					MessageBox.Show("This city is referenced by existing documents and cannot be deleted.", "Cannot Delete City", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				ElseIf treeNode.Nodes.Count > 0 Then
					MessageBox.Show("This city contains subdivisions.  Please remove them before deleting this city.", "Cannot Delete City", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Else
					' An unsaved item is only removed from the tree; since the save walks the
					' tree, it is then never inserted.
					If myID > 0 Then _itemsToDelete.Add(treeNode)
					treeNode.Remove()
				End If
			Else
				' The Else branch handles level-1 nodes, whose Tag is a SubdivisionEntity.
				myID = (CType(treeNode.Tag, SubdivisionEntity)).SubdivisionId
				If myID > 0 And _IsSubdivisionUsed(myID) Then
					MessageBox.Show("This subdivision is referenced by existing documents and cannot be deleted.", "Cannot Delete Subdivision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Else
					If myID > 0 Then _itemsToDelete.Add(treeNode)
					treeNode.Remove()
				End If
			End If

		End If
		TreeViewCitiesAndSubdivisions.Focus()
	End Sub

	Private Sub ButtonEditSubdivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditSubdivision.Click
		EditSubdivision()
	End Sub

	Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click

		Dim mergeCity As Integer = _GetMergeCity()
		Dim myFrm As New frmMergeSubdivisions

		'Set flag and args to start process for City Subdivision
		myFrm.bCitySubs = True
		' Passes the selected city's ID, or 0 when nothing is selected.
		myFrm.iCitySubs = mergeCity

		If myFrm.ShowDialog(Me) = DialogResult.OK Then
			' The reload rebuilds the tree from the service, so nodes added or edited but not yet
			' saved are replaced by what the service returns.
			_LoadCitiesAndSubdivisions(Nothing)

		End If
		' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
		myFrm.Dispose()
		'ir-54, if the screen was canceled we would still do OK_Click.
		'we'd rather add the [if] statement here, rather than change OK_clicked to avoid any unintended side-effects
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' DoEvents lets the wait cursor paint before the save, which runs synchronously on the UI
		' thread.
		Me.Cursor = Cursors.WaitCursor
		Application.DoEvents()
		Try
			' save stuff
			_SaveCitiesAndSubs()
			' The form closes only after a successful save; on failure it stays open with its
			' pending changes.
			Close()
		Catch ex As Exception
			MessageBox.Show("Sorry, MelriBex was unable to save your changes to the cities and subdivisions.", "Unable to save changes", MessageBoxButtons.OK, MessageBoxIcon.Error)
			LogEvents.LogEvent(ex.Message, ex.ToString)
		End Try
		Me.Cursor = Cursors.Default
		Application.DoEvents()
	End Sub

	Private Sub ButtonSubdivisionAlias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSubdivisionAlias.Click
		If TreeViewCitiesAndSubdivisions.SelectedNode Is Nothing Then Exit Sub
		Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode

		' get parent subdivision

		Dim subdivisionId = (CType(treeNode.Tag, SubdivisionEntity)).SubdivisionId
		Dim subdivisionName As String = treeNode.Text

		Dim frmAlias As New SubdivisionAliasForm()
		frmAlias.SubdivisionId = subdivisionId
		frmAlias.SubNameTextBox.Text = subdivisionName
		frmAlias.BindAliases()
		frmAlias.ShowDialog()
		frmAlias.Dispose()
	End Sub

	Private Sub ButtonSubdivisionUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSubdivisionUnits.Click
		_ManageSubdivisionUnits()
	End Sub
	''' <summary>
	''' Editing units needs a stored subdivision ID, so an unsaved item first offers a full save.
	''' </summary>
	Private Sub _ManageSubdivisionUnits()
		If TreeViewCitiesAndSubdivisions.SelectedNode Is Nothing Then Exit Sub
		Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode

		' get parent subdivision

		Dim subdivisionId = (CType(treeNode.Tag, SubdivisionEntity)).SubdivisionId
		Dim subdivisionName As String = treeNode.Text


		If subdivisionId <= 0 Then
			Dim r = MessageBox.Show("This item must be saved before editing units. Would you like to save now?", "New Item", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
			If r = DialogResult.OK Then
				'save and reload tree.
				_SaveCitiesAndSubs()
				' After saving, the tree is rebuilt and the selection is lost; the units form is
				' not opened on this path, so the user clicks again.
				_LoadCitiesAndSubdivisions(Nothing)
			Else
				Exit Sub
			End If
		Else

			Dim frmUnits As New frmSubdivisionUnits
			frmUnits.SubdivisionID = subdivisionId

			frmUnits.txtSubName.Text = subdivisionName
			frmUnits.ShowDialog()
			frmUnits.Dispose()
		End If
	End Sub

	''' <summary>
	''' Pending field changes for stored subdivisions, keyed by ID, with the newest name as value.
	''' </summary>
	Dim _subdivisionUpdates As New Dictionary(Of Integer, String)()
	''' <summary>
	''' Pending name changes for stored subdivisions, keyed by ID; the save writes a document event
	''' log for each key.
	''' </summary>
	Dim _subdivisionNameChanges As New Dictionary(Of Integer, String)()
	''' <summary>
	''' Pending renames of stored cities, keyed by CityId, with the newest name as value.
	''' </summary>
	Dim _cityUpdates As New Dictionary(Of Integer, String)()

	''' <summary>
	''' enters the new text into a dictionary of updates (if necessary).  
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks>called after the label edit control's value is changed</remarks>
	Private Sub TreeViewCitiesAndSubdivisions_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeViewCitiesAndSubdivisions.AfterLabelEdit

		Dim cityId As Integer = 0
		' Copies are taken before any change so that answering No below can restore all three
		' dictionaries.
		Dim cityUpdatesBefore As New Dictionary(Of Integer, String)(_cityUpdates)
		Dim subdivisionUpdatesBefore As New Dictionary(Of Integer, String)(_subdivisionUpdates)
		Dim subdivisionNameChangesBefore As New Dictionary(Of Integer, String)(_subdivisionNameChanges)
		' Empty or unchanged labels cancel the edit, yet a new city node still gets an entity so
		' the save can find it.
		If e.Label = "" Then
			e.CancelEdit = True
			If e.Node.Level = 0 AndAlso e.Node.Tag Is Nothing Then e.Node.Tag = New CityEntity With {.CityName = e.Node.Text}
		ElseIf e.Node.Level = 0 Then
			'City
			If e.Node.Tag Is Nothing Then
				'create the tag, and put the required information in
				Dim myCity = New CityEntity With {.CityName = e.Node.Text}

				e.Node.Tag = myCity

			Else
				CType(e.Node.Tag, CityEntity).CityName = e.Node.Text
			End If


			Dim c As CityEntity = TryCast(e.Node.Tag, CityEntity)
			If c IsNot Nothing Then
				cityId = c.CityId
				'duplicate test
				For Each n As TreeNode In TreeViewCitiesAndSubdivisions.Nodes
					If n IsNot e.Node Then
						' The duplicate test compares upper-cased text with every other city node,
						' so "oak" and "OAK" clash.
						If e.Label.ToUpper = n.Text.ToUpper Then
							MessageBox.Show("A city with that name already exists.", "City Exists", MessageBoxButtons.OK, MessageBoxIcon.Warning)
							e.CancelEdit = True
							Exit Sub
						End If
					End If
				Next

				' Only stored cities are recorded; a new city is inserted from its node text
				' during the save.
				If Not (c.CityId = 0) Then
					If Not _cityUpdates.ContainsKey(c.CityId) Then
						_cityUpdates.Add(c.CityId, e.Label)
					Else
						_cityUpdates(c.CityId) = e.Label
					End If
				End If

			End If

		Else
			If e.Node.Tag Is Nothing Then
				'create the tag, and put the required information in
				Dim newSub = New SubdivisionEntity()
				newSub.Name = e.Node.Text
				e.Node.Tag = newSub

			Else
				CType(e.Node.Tag, SubdivisionEntity).Name = e.Node.Text
			End If

			' go through treenode, test for duplicate name.
			For Each n As TreeNode In e.Node.Parent.Nodes
				Dim s = TryCast(n.Tag, SubdivisionEntity)
				If s IsNot Nothing Then
					If n IsNot e.Node Then
						If e.Label.ToUpper = n.Text.ToUpper Then
							MessageBox.Show("A subdivision with that name already exists in this city.", "Subdivision Exists", MessageBoxButtons.OK, MessageBoxIcon.Warning)
							e.CancelEdit = True
							Exit Sub
						End If
					End If
				End If
			Next

			Dim mySub = TryCast(e.Node.Tag, SubdivisionEntity)

			If mySub IsNot Nothing Then
				' In this branch cityId holds the subdivision ID, so the shared check below serves
				' both levels.
				cityId = mySub.SubdivisionId
				If Not (mySub.SubdivisionId = 0) Then
					If Not _subdivisionUpdates.ContainsKey(mySub.SubdivisionId) Then
						_subdivisionUpdates.Add(mySub.SubdivisionId, e.Label)
					Else
						_subdivisionUpdates(mySub.SubdivisionId) = e.Label
					End If

					'check name specifically, track name updates separately
					If Not _subdivisionNameChanges.ContainsKey(mySub.SubdivisionId) Then
						_subdivisionNameChanges.Add(mySub.SubdivisionId, e.Label)
					Else
						_subdivisionNameChanges(mySub.SubdivisionId) = e.Label
					End If
				End If
			End If

		End If

		Dim treeNode = e.Node
		'if the item has already been inserted (id > 0), we have to verify the change
		If cityId > 0 Then
			Dim myID As Integer = cityId

			If treeNode.Level = 0 Then
				If _IsCityUsed(myID) Then
					Dim result As MsgBoxResult = MessageBox.Show("This city is referenced by existing documents.  This change will be reflected on all of those documents." & System.Environment.NewLine & System.Environment.NewLine & _
																  "Would you like to continue with these changes?", "City referenced by existing documents", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

					If result = MsgBoxResult.No Then
						'do not update the label (introduce duplicate) here if the user cancels.
						e.CancelEdit = True
						' Replacing the field with the snapshot drops the change just recorded;
						' the label keeps its old text because the edit is cancelled.
						_cityUpdates = cityUpdatesBefore
					End If
				End If
			Else
				If _IsSubdivisionUsed(myID) Then

					Dim result As MsgBoxResult = MessageBox.Show("This subdivision is referenced by existing documents.  This change will be reflected on all of those documents." & System.Environment.NewLine & System.Environment.NewLine & _
																  "Would you like to continue with these changes?", "Subdivision referenced by existing documents", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

					If result = MsgBoxResult.No Then
						'do not update the label (introduce duplicate) here if the user cancels.
						e.CancelEdit = True
						_subdivisionUpdates = subdivisionUpdatesBefore
						_subdivisionNameChanges = subdivisionNameChangesBefore
					End If
				End If
			End If

		End If

	End Sub

	''' <summary>
	''' The units, alias and edit buttons apply only to subdivisions, so they are enabled only at
	''' level 1.
	''' </summary>
	Private Sub TreeViewCitiesAndSubdivisions_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewCitiesAndSubdivisions.AfterSelect
		Dim treeNode = TreeViewCitiesAndSubdivisions.SelectedNode
		ButtonSubdivisionUnits.Enabled = treeNode.Level = 1
		ButtonSubdivisionAlias.Enabled = treeNode.Level = 1
		ButtonEditSubdivision.Enabled = treeNode.Level = 1
	End Sub

	Private Sub TreeViewCitiesAndSubdivisions_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewCitiesAndSubdivisions.DoubleClick
		EditSubdivision()
	End Sub

	''' <summary>
	''' Run by the save before the city UPDATE: reads the old name, finds every document with a
	''' Legals row for this city, queues one "City Change" event log per document and refreshes its
	''' LastModDateTime.
	''' </summary>
	Private Sub _RecordCityEventLog(ByVal cityId As Integer, ByVal newValue As String)
		' find city name before update.

		Dim thisDataContext = New ServerDataDC()
		Dim oldValue As String = (From c As City In thisDataContext.Cities Where c.CityID = cityId).FirstOrDefault().CityName

		' Selects the DocID of each document that has at least one Legals row naming this city.
		Dim documentIDs As List(Of Integer) = (From d As Document In thisDataContext.Documents Where (From l As Legal In thisDataContext.Legals Where (l.DocID = d.DocID) And (l.CityID = cityId)).Any()).Select(Function(d) d.DocID).ToList()

		If (documentIDs IsNot Nothing AndAlso documentIDs.Count > 0) Then



			For Each d In documentIDs
				' now, for each document, write citychanged.
				Dim envelope As New EventLog With {.Title = "City Change",
													.UserID = CurrentUser.UserID,
													.EventDateTime = Now(),
													.Details = String.Format("City name changed from {0} to {1}.", oldValue, newValue),
													.ItemType = EventLogItemType.Document,
													.ItemID = d,
													.Workstation = GetMachineName(),
													.EntryDateTime = DateTime.Now}

				thisDataContext.EventLogs.InsertOnSubmit(envelope)


				Dim docId As Integer = d
				' The document is loaded through the same data context so its LastModDateTime
				' change is written by the submit below.
				Dim doc = (From dd In thisDataContext.Documents Where dd.DocID = docId).FirstOrDefault()
				If (doc IsNot Nothing) Then
					doc.LastModDateTime = DateTime.Now
				End If

			Next

			' One SubmitChanges writes all queued log rows and timestamp changes together; nothing
			' is submitted when no document uses the city.
			thisDataContext.SubmitChanges()


		End If
	End Sub

	''' <summary>
	''' Same pattern as _RecordCityEventLog for subdivisions, with newValue taken from
	''' _subdivisionUpdates by the caller before the subdivision UPDATE runs.
	''' </summary>
	Private Sub _RecordSubdivisionNameChangedEventLog(ByVal subdivisionId As Integer, ByVal newValue As String)
		' find old name
		Dim thisDataContext = New ServerDataDC()
		Dim oldValue As String = (From s As Subdivision In thisDataContext.Subdivisions Where s.SubdivisionID = subdivisionId).FirstOrDefault().SubdivisionName

		' Selects the DocID of each document that has at least one Legals row naming this
		' subdivision.
		Dim documentIDs As List(Of Integer) = (From d As Document In thisDataContext.Documents Where (From l As Legal In thisDataContext.Legals Where (l.DocID = d.DocID) And (l.SubdivisionID = subdivisionId)).Any()).Select(Function(d) d.DocID).ToList()

		If (documentIDs IsNot Nothing AndAlso documentIDs.Count > 0) Then


			For Each d In documentIDs
				' now, for each document, write the subdivision change.
				Dim envelope As New EventLog With {.Title = "Subdivision Change",
													.UserID = CurrentUser.UserID,
													.EventDateTime = Now(),
													.Details = String.Format("Subdivision name changed from {0} to {1}.", oldValue, newValue),
													.ItemType = EventLogItemType.Document,
													.ItemID = d,
													.Workstation = GetMachineName(),
													.EntryDateTime = DateTime.Now}

				thisDataContext.EventLogs.InsertOnSubmit(envelope)


				Dim docId As Integer = d
				Dim doc = (From dd In thisDataContext.Documents Where dd.DocID = docId).FirstOrDefault()
				If (doc IsNot Nothing) Then
					doc.LastModDateTime = DateTime.Now
				End If

			Next

			' All event logs and document timestamp changes for this subdivision are submitted in
			' one call.
			thisDataContext.SubmitChanges()
		End If

	End Sub
#End Region

End Class

End Namespace
