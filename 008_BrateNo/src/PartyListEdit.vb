Namespace BrateNo
''' <summary>
''' The grantor or grantee list of the document screen: one row per party in DataSource, the name
''' editable in the grid. A name typed in the box under the grid and entered adds a party at the
''' end; Delete takes the focused party out. Positions are 1-based, in list order.
''' </summary>
Public Class PartyListEdit

    ''' <summary>A party stored with the document (PartyID above 0) was taken out of the list.</summary>
    Public Event DeletedParty(ByVal partyId As Integer)
    ''' <summary>
    ''' Tells the form the party lookup list changed, so it calls InitLookup. This list adds no
    ''' lookups itself, so it does not raise it.
    ''' </summary>
    Public Event LookupAdded()
    Public Event RowAdded(ByVal Position As Integer)
    Public Event RowChanged(ByVal Position As Integer, ByVal Value As String)

    Private _table As DataTable
    Private _raisingChange As Boolean

    Public Sub New()
        InitializeComponent()
        ' The form refills this table with the party rows it reads, so every column it sets is
        ' here from the start.
        _table = New DataTable
        _table.Columns.Add("PartyID", GetType(Integer))
        For Each columnName In {"PartyName", "FirstName", "LastName", "Address1", "Address2", "City", "State", "Zip"}
            _table.Columns.Add(columnName, GetType(String))
        Next
        _table.Columns.Add("SortOrder", GetType(Integer))
        _table.Columns.Add("RekeyValid", GetType(String))
        GridControl1.DataSource = _table
    End Sub

    Public Property Caption As String
        Get
            Return CaptionLabel.Text
        End Get
        Set(value As String)
            CaptionLabel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' With this on, the new party box suggests the names of the party lookup list.
    ''' </summary>
    Public Property UseAutoLookup As Boolean

    <System.ComponentModel.Browsable(False)>
    Public Property DataSource As DataTable
        Get
            Return _table
        End Get
        Set(value As DataTable)
            _table = value
            GridControl1.DataSource = value
        End Set
    End Property

    Public Sub MoveFirst()
        GridView1.MoveFirst()
    End Sub

    ''' <summary>
    ''' Reads the party lookup names again for the new party box; does nothing without
    ''' UseAutoLookup.
    ''' </summary>
    Public Sub InitLookup()
        If Not UseAutoLookup Then Exit Sub
        Dim names As New AutoCompleteStringCollection
        Using db As New ServerDataDC()
            names.AddRange((From p In db.PartyLookups Where p.PartyName IsNot Nothing Order By p.PartyName Select p.PartyName).ToArray())
        End Using
        NewPartyTextBox.AutoCompleteCustomSource = names
        NewPartyTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        NewPartyTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
    End Sub

    Private Sub PartyListEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UseAutoLookup AndAlso Not DesignMode Then InitLookup()
    End Sub

    Private Sub NewPartyTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles NewPartyTextBox.KeyDown
        If e.KeyCode <> Keys.Enter OrElse NewPartyTextBox.Text.Trim = "" Then Exit Sub
        e.SuppressKeyPress = True
        AddParty(NewPartyTextBox.Text.Trim)
        NewPartyTextBox.Clear()
    End Sub

    ''' <summary>
    ''' Adds the party at the end and focuses it; the form hears RowAdded, then RowChanged for the
    ''' name, as when a name is keyed into a row.
    ''' </summary>
    Private Sub AddParty(ByVal partyName As String)
        Dim row As DataRow = _table.NewRow
        row("PartyName") = partyName
        row("SortOrder") = GridView1.RowCount + 1
        _table.Rows.Add(row)
        Dim position As Integer = GridView1.RowCount
        GridView1.FocusedRowHandle = position - 1
        RaiseEvent RowAdded(position)
        _RaiseRowChanged(position - 1, partyName)
    End Sub

    Private Sub GridView1_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        If e.Column IsNot gcPartyName Then Exit Sub
        _RaiseRowChanged(e.RowHandle, If(e.Value Is Nothing OrElse IsDBNull(e.Value), "", e.Value.ToString))
    End Sub

    ''' <summary>
    ''' A name the form sets while it handles RowChanged (the value the user chose) is not reported
    ''' again.
    ''' </summary>
    Private Sub _RaiseRowChanged(ByVal rowHandle As Integer, ByVal value As String)
        If _raisingChange Then Exit Sub
        _raisingChange = True
        Try
            RaiseEvent RowChanged(rowHandle + 1, value)
        Finally
            _raisingChange = False
        End Try
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Dim row As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
        If row Is Nothing Then Exit Sub
        e.Handled = True
        Dim partyId As Integer = CInt(Val(row("PartyID") & ""))
        GridView1.DeleteRow(GridView1.FocusedRowHandle)
        If partyId > 0 Then RaiseEvent DeletedParty(partyId)
    End Sub
End Class
End Namespace
