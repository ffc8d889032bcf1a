' Shows rejection reasons from the database in a list view, with inactive rows drawn in gray, and
' lets the user add, disable, enable or delete them. Selecting a row copies its key into _id and
' relabels the toggle button. The toggle handler reads that label to decide whether to update the
' Active flag or delete the row, then reloads the list. A separate class supplies a fixed service
' port and the machine's IPv4 address through IServiceValues.
Imports ERecordingModule

Namespace BrateNo
Public Class eRecordingLookupEditorControl
  Enum MoveDirection As Long
    MoveUp
    MoveDown
  End Enum
  Public Event OnReasonSelected As EventHandler(Of Utilities.Contracts.TypeEventArgs(Of IRecordingError))
  ''' <summary>
  ''' Holds the eRejectionReasonID of the last selected row and is used as the key in every
  ''' statement DisableRejectionReason builds.
  ''' </summary>
  Private _id As Integer
  Public Property ID() As Integer
    Get
      Return _id
    End Get
    Set(ByVal value As Integer)
      _id = value
    End Set
  End Property

  ''' <summary>
  ''' Loads reasons through the repository rather than SQL. The binding source gets every item, but
  ''' the list skips items whose RejectionReasonId is zero or less, and each Tag holds the whole
  ''' IRecordingError object rather than an ID.
  ''' </summary>
  Sub LoadRejectionReasons_x()
    Dim items As IEnumerable(Of IRecordingError), item As IRecordingError
    Dim li As ListViewItem

    RejectionBindingSource.Clear()
    lvwLookupValues.Items.Clear()

    items = ERecordingModule.Repository.Rejections.GetRejectionReasons(2)
    RejectionBindingSource.DataSource = items
    For Each item In items
      If item.RejectionReasonId > 0 Then
        li = New ListViewItem
        li.Text = item.Message
        li.Tag = item

        If item.IsActive Then
          li.ForeColor = Color.Black
        Else
          li.ForeColor = Color.Gray
        End If
        lvwLookupValues.Items.Add(li)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Each Tag holds the raw eRejectionReasonID, which the selection handler copies into _id. Rows
  ''' with Active = 0 are gray, and all others keep the default color.
  ''' </summary>
  Sub LoadRejectionReasons()
    Dim con As OleDb.OleDbConnection
    Dim cmd As OleDb.OleDbCommand
    Dim rs As OleDb.OleDbDataReader = Nothing

    Dim SQL As String
    Dim li As ListViewItem

    con = New OleDb.OleDbConnection
    cmd = New OleDb.OleDbCommand

    Try
    con.ConnectionString = DBConStr
    con.Open()
    cmd.Connection = con


    SQL = "SELECT * FROM eRejectionReasons ORDER BY SortOrder"

    cmd.CommandText = SQLCompat(SQL)

    rs = cmd.ExecuteReader()

    lvwLookupValues.Items.Clear()

    While rs.Read()
      li = New ListViewItem
      li.Text = rs.Item("Reason")
      li.Tag = rs("eRejectionReasonID")

      If rs.Item("Active") = 0 Then
        'The row is likely disabled - we will set the color to gray in the listview
        'To avoid confusion with the user
        li.ForeColor = Color.Gray
      End If
      lvwLookupValues.Items.Add(li)
    End While
    Finally
      ' rs stays Nothing if Open or ExecuteReader throws, so it is closed only when it was
      ' created.
      If rs IsNot Nothing Then rs.Close()
      cmd.Dispose()
      con.Dispose()
    End Try
  End Sub

  ''' <summary>
  ''' The Disable button is usable only while a row is selected, and Edit is switched off in every
  ''' case.
  ''' </summary>
  Private Sub updateEnabledState()
    Dim enabledState As Boolean = lvwLookupValues.SelectedItems.Count > 0

    btnEdit.Enabled = False
    btnDisable.Enabled = enabledState
  End Sub

  Private Sub lvwLookupValues_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvwLookupValues.SelectedIndexChanged
    Dim selItem As ListViewItem
    If lvwLookupValues.SelectedItems.Count > 0 Then
      selItem = lvwLookupValues.SelectedItems(0)
      ' Gray is the only marker the list keeps for an inactive row, so the button label mirrors it
      ' and later drives DisableRejectionReason.
      If selItem.ForeColor = Color.Gray Then
        btnDisable.Text = "Enable"
      Else
        btnDisable.Text = "Disable"
      End If

      ' When the selection is cleared, this is skipped and _id keeps its previous value.
      _id = selItem.Tag
    End If
    updateEnabledState()
  End Sub

  Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click
    Using frm As frmERecordingSingleLookup = New frmERecordingSingleLookup

    frm.AddMode = True
    ' The list is reloaded only if the dialog returns OK.
    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
      LoadRejectionReasons()
    End If
    End Using
  End Sub

  Private Sub btnDisable_Click(sender As Object, e As System.EventArgs) Handles btnDisable.Click
    Me.DisableRejectionReason()
  End Sub

  Private Sub DisableRejectionReason()
    Dim con As OleDb.OleDbConnection
    Dim cmd As OleDb.OleDbCommand

    Dim i As Integer
    Dim SQL As String

    Dim active As Integer

    con = New OleDb.OleDbConnection
    cmd = New OleDb.OleDbCommand

    Try
    con.ConnectionString = DBConStr
    con.Open()
    cmd.Connection = con

    ' The button label is the source of the new state, so "Enable" writes Active = 1 and "Disable"
    ' writes 0.
    If btnDisable.Text = "Enable" Then
      active = 1
    Else
      active = 0
    End If

    SQL = "SELECT ID FROM ePackageRejections WHERE eRejectionReasonID = " & _id
    cmd.CommandText = SQL

    ' ExecuteScalar returns the first matching ID or Nothing. Appending String.Empty turns Nothing
    ' into "", and Val("") is 0, so an unused reason yields 0. A match with ID 17 yields 17 and
    ' takes the update branch.
    i = Val(cmd.ExecuteScalar() & String.Empty)

    ' A reason referenced by package rejections is never deleted, and only its Active flag
    ' changes.
    If i > 0 Then
      'The reason that is being disabled/enabled is already used in an ePackageReason table
      SQL = "UPDATE eRejectionReasons SET Active = " & active & " WHERE eRejectionReasonID = " & _id
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()
    ElseIf btnDisable.Text = "Disable" Then
      'The user is disabling the item

      'Get the confirmation from the user before deleting the entry
      If MessageBox.Show("This item is not used in any ePackage rejections. " & Environment.NewLine & "Would you like to delete it instead?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
        ' A row is deleted only when it is unused, the label reads "Disable" and the user answers
        ' Yes.
        SQL = "DELETE FROM eRejectionReasons WHERE eRejectionReasonID = " & _id
        cmd.CommandText = SQL
        cmd.ExecuteNonQuery()
      Else
        'The user does not want to delete the item but only disable it
        SQL = "UPDATE eRejectionReasons SET Active = " & active & " WHERE eRejectionReasonID = " & _id
        cmd.CommandText = SQL
        cmd.ExecuteNonQuery()
      End If
    Else
      'The user wants to enable the disabled item
      SQL = "UPDATE eRejectionReasons SET Active = " & active & " WHERE eRejectionReasonID = " & _id
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()
    End If

    Finally
      cmd.Dispose()
      con.Close()
      con.Dispose()
    End Try

    ' Runs after the connection is released, so the list shows the new colors or the removed row.
    ' The button state is then recomputed from the current selection.
    LoadRejectionReasons()
    updateEnabledState()
  End Sub

  Sub MoveReason(ByVal Direction As MoveDirection)
    Dim li As ListViewItem, selLi As ListViewItem, li2 As ListViewItem
    Dim selPosition As Long, nextPosition As Long

  End Sub

End Class

''' <summary>
''' Setters have empty bodies, so assignments are ignored. The address is looked up from the machine
''' name on each read, and both port properties return the constant "8750".
''' </summary>
Friend Class ClientServiceValues
  Implements Utilities.Contracts.IServiceValues

  Public Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue
    Get
      Return Utilities.Networking.IPNetworking.GetIPV4Address(System.Environment.MachineName)
    End Get
    Private Set(value As String)

    End Set
  End Property

  Public Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
    Get
      Return "8750"
    End Get
    Private Set(ByVal Value As String)

    End Set
  End Property

  Public Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
    Get
      Return "8750"
    End Get
    Private Set(ByVal Value As String)

    End Set
  End Property

End Class
End Namespace
