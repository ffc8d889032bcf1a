Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.OleDb
Imports System.Reflection

' The titles module's titles and liens: the title form's title (the dbo.Titles row with its state,
' kind and liens) and the repository that reads and saves them on the program's database.
Namespace CSA.Titles

    Namespace Domain

        ''' <summary>The title the form binds: a dbo.Titles row.</summary>
        Public Class Title
            Inherits BrateNo.Title
        End Class

        ''' <summary>Where a lien stands against the database: Detached until saved or read.</summary>
        Public Enum EntityState
            ''' <summary>
            ''' A lien with no row of its own yet; LienProvider.Save inserts a Detached lien and
            ''' updates any other, and CreatedOnOldTitle counts a Detached lien with a nonzero ID as
            ''' one copied from another title.
            ''' </summary>
            Detached
            ''' <summary>
            ''' Set by LienProvider.Read and LienProvider.Save once the lien has a stored row; a
            ''' later save then updates that row by ID.
            ''' </summary>
            Unchanged
        End Enum

        ''' <summary>A problem found checking a title; an error stops the save, a warning asks.</summary>
        Public Class ValidationError
            ''' <summary>
            ''' Both values are fixed here; the read-only properties keep them for whoever shows or
            ''' weighs the problem.
            ''' </summary>
            Public Sub New(ByVal message As String, ByVal isCritical As Boolean)
                Me.Message = message
                Me.IsCritical = isCritical
            End Sub

            Public ReadOnly Property Message As String
            Public ReadOnly Property IsCritical As Boolean
        End Class

        ''' <summary>What a save did to a title, as its event log records it.</summary>
        Public Enum LogActionTypes
            ''' <summary>
            ''' TitleProvider.Save picks Insert or Update from the SQL it built when TitleAction is
            ''' not set, and writes the name (ToString) into TitlesEventLog.ActionType.
            ''' </summary>
            Insert
            Update
        End Enum

        ''' <summary>The kind of record a checkout holds (the event log's item types).</summary>
        Public Enum ModuleEnum
            ''' <summary>
            ''' Takes its number from the event log's title item type, so converting between the two
            ''' enums by value keeps the same meaning.
            ''' </summary>
            Titles = BrateNo.EventLogItemType.Title
        End Enum

        ''' <summary>One lien on a title: a row of dbo.TitleLiens and what the form keeps while editing it.</summary>
        Public Class TitleLien
            Implements INotifyPropertyChanged

            ''' <summary>
            ''' Raised only by the setters of Released, ReleaseDateTime and Amount, and on every
            ''' set, even to the same value; the other properties change without notice, so a bound
            ''' row redraws only for these three.
            ''' </summary>
            Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

            Private _amount As Decimal?
            ''' <summary>
            ''' Starts False rather than Nothing, so a new lien counts as unreleased and the
            ''' unreleased filter in TitleProvider's Copy keeps it.
            ''' </summary>
            Private _released As Boolean? = False
            Private _releaseDateTime As Date?

            ''' <summary>
            ''' 0 until LienProvider.Save inserts the lien and reads the new ID back; ID is not
            ''' among Columns, so it is only ever used in the WHERE of an update or delete.
            ''' </summary>
            Public Property ID As Integer
            ''' <summary>
            ''' TitleProvider.Save overwrites this with the title's ID before each lien is written,
            ''' so a lien copied from another title moves to the new one.
            ''' </summary>
            Public Property TitleID As Integer
            ''' <summary>
            ''' When still Nothing at save time it takes the title's number.
            ''' </summary>
            Public Property Number As String
            Public Property Line1 As String
            Public Property Line2 As String
            Public Property Line3 As String
            Public Property Line4 As String
            ''' <summary>Released and its date, set by the row's Released box, show in the row.</summary>
            Public Property Released As Boolean?
                Get
                    Return _released
                End Get
                Set(value As Boolean?)
                    _released = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Released"))
                End Set
            End Property

            Public Property ReleaseDateTime As Date?
                Get
                    Return _releaseDateTime
                End Get
                Set(value As Date?)
                    _releaseDateTime = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("ReleaseDateTime"))
                End Set
            End Property
            Public Property Notes As String
            ''' <summary>
            ''' Nothing or 0 both mean no document; LienDocNum returns an empty string for either
            ''' without a query.
            ''' </summary>
            Public Property DocID As Integer?
            Public Property Pages As Integer?
            Public Property LienHolder As String
            Public Property NumberOfTitles As Integer?
            ''' <summary>
            ''' Nothing or 0 both mean no termination document, as HasTermDoc reads it.
            ''' </summary>
            Public Property TermDocID As Integer?
            Public Property ReceivedDate As Date?
            ''' <summary>
            ''' These defaults make a new lien write False and an empty string rather than DBNull
            ''' for their columns.
            ''' </summary>
            Public Property IsMobileHome As Boolean? = False
            Public Property LienHolderSelectionName As String = String.Empty

            ''' <summary>Setting it (even to the same value) redraws the lien's row.</summary>
            Public Property Amount As Decimal?
                Get
                    Return _amount
                End Get
                Set(value As Decimal?)
                    _amount = value
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Amount"))
                End Set
            End Property

            ' Kept while editing, not stored.
            Public Property Sequence As Integer
            ''' <summary>
            ''' Neither these nor Sequence are in Columns, so they are never read from or written to
            ''' the database; Read fills OriginalReleaseDate and OriginalReleased from the stored
            ''' values so the form can tell whether the release was changed.
            ''' </summary>
            Public Property OriginalReleaseDate As Date?
            Public Property OriginalReleased As Boolean
            Public Property RecreateDocument As Boolean
            Public Property CopiedLien As Boolean
            Public Property CreatedBy As Integer
            ''' <summary>
            ''' A lien made in code starts Detached, so its first save inserts it.
            ''' </summary>
            Public Property EntityState As EntityState = EntityState.Detached

            ''' <summary>The names of the stored columns, in the order the repository writes them.</summary>
            Friend Shared ReadOnly Columns As String() = {"TitleID", "Number", "Line1", "Line2", "Line3", "Line4", "Released", "ReleaseDateTime", "Notes", "DocID", "Amount", "Pages", "LienHolder", "NumberOfTitles", "TermDocID", "ReceivedDate", "IsMobileHome", "LienHolderSelectionName"}

            ''' <summary>The number of the lien's recorded document; empty when it has none.</summary>
            Public ReadOnly Property LienDocNum As String
                Get
                    ' The database is only asked when there is a document to look up.
                    If DocID.GetValueOrDefault() = 0 Then Return ""
                    ' Each read of the property opens its own connection and runs the query, so a
                    ' grid that reads it for every row queries once per row per read.
                    Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("SELECT DocNumber FROM Documents WHERE DocID = ?", cn)
                        cmd.Parameters.AddWithValue("?", DocID.Value)
                        ' Concatenating with an empty string turns a missing row (Nothing) or a
                        ' null number into an empty string and any other value into its text.
                        Return cmd.ExecuteScalar() & ""
                    End Using
                End Get
            End Property

            ''' <summary>A property: the lien row's termination link shows by it.</summary>
            Public ReadOnly Property HasTermDoc As Boolean
                Get
                    ' A TermDocID of 0 counts as no termination document, the same as Nothing.
                    Return TermDocID.HasValue AndAlso TermDocID.Value <> 0
                End Get
            End Property

            ''' <summary>A lien that was on the title this one was made from (transfer, in lieu of, duplicate).</summary>
            Public Function CreatedOnOldTitle() As Boolean
                ' Read and Save leave every stored lien Unchanged, and TitleProvider's Copy gives
                ' each copied lien its source's ID while leaving it Detached, so only such copies
                ' pass: lien 57 copied onto a transfer gives ID 57 and Detached, True; once saved
                ' it gets its new row's ID and turns Unchanged, so False.
                Return ID <> 0 AndAlso EntityState = EntityState.Detached
            End Function
        End Class

        ''' <summary>A title's liens; read from the database once, on Load.</summary>
        Public Class TitleLienCollection
            Inherits BindingList(Of TitleLien)

            ''' <summary>
            ''' Load uses this title's ID as it is when Load is called, not when the collection was
            ''' made.
            ''' </summary>
            Private ReadOnly _title As BrateNo.Title

            ''' <summary>
            ''' Friend, so the collection is made by Title.TitleLiens for its own title.
            ''' </summary>
            Friend Sub New(ByVal title As BrateNo.Title)
                _title = title
            End Sub

            ''' <summary>
            ''' Set by Load and by TitleProvider.Save; Title.Liens and TitleProvider's Copy call
            ''' Load only while this is False.
            ''' </summary>
            Public Property IsLoaded As Boolean

            Public Sub Load()
                ' Clearing first makes a second Load replace the list rather than append to it, so
                ' liens added but not yet saved are dropped.
                Clear()
                ' Ordering by ID keeps the liens in the order they were inserted, and
                ' LienProvider.Read numbers their Sequence in that order.
                For Each lien In Data.LienProvider.Read("SELECT * FROM TitleLiens WHERE TitleID = ? ORDER BY ID", _title.ID)
                    Add(lien)
                Next
                IsLoaded = True
            End Sub
        End Class

    End Namespace

    Namespace Data

        ''' <summary>Titles: read, saved, and the new titles made from an issued one.</summary>
        Public Class TitleProvider

            ''' <summary>
            ''' Each read rebuilds the array by reflection: the properties of BrateNo.Title marked
            ''' with a ColumnAttribute that is not the primary key, so ID and the form-only
            ''' properties without the attribute are left out.
            ''' </summary>
            Private Shared ReadOnly Property Columns As PropertyInfo()
                Get
                    Return GetType(BrateNo.Title).GetProperties().Where(Function(p) p.GetCustomAttributes(GetType(ColumnAttribute), True).Cast(Of ColumnAttribute)().Any(Function(c) Not c.IsPrimaryKey)).ToArray()
                End Get
            End Property

            ''' <summary>
            ''' Nothing when no title has that ID.
            ''' </summary>
            Public Function GetByID(ByVal id As Integer) As Domain.Title
                Return Read("SELECT * FROM Titles WHERE ID = ?", id)
            End Function

            ''' <summary>The last title the user issued, to copy its owner, seller, trust or return-to from.</summary>
            Public Function GetMostRecentTitle(ByVal userId As Integer) As Domain.Title
                ' The If falls back to a new, empty title in the Added state when the user has
                ' issued none, so callers always get a title.
                Return If(Read("SELECT * FROM Titles WHERE IssuedBy = ? ORDER BY ID DESC LIMIT 1", userId), New Domain.Title)
            End Function

            Private Shared Function Read(ByVal sql As String, ByVal id As Integer) As Domain.Title
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand(sql, cn)
                    cmd.Parameters.AddWithValue("?", id)
                    Using dr = cmd.ExecuteReader()
                        If Not dr.Read() Then Return Nothing
                        ' ID is set on its own because the primary key is not among Columns.
                        Dim title As New Domain.Title With {.ID = CInt(dr("ID"))}
                        For Each prop In Columns
                            ' Each column property must have a result column of the same name,
                            ' since the reader is indexed by the property's name.
                            Dim value = dr(prop.Name)
                            ' A null column leaves the property at its default instead of being
                            ' converted.
                            If IsDBNull(value) Then Continue For
                            ' Convert.ChangeType cannot target Nullable(Of T), so a nullable
                            ' property is converted to its underlying type and boxed back by
                            ' SetValue.
                            Dim target = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
                            ' A Char property is stored as text, so its first character is taken:
                            ' a stored "W" becomes the Char W.
                            prop.SetValue(title, If(target Is GetType(Char), CObj(CStr(value)(0)), Convert.ChangeType(value, target)))
                        Next
                        ' A freshly read title counts as unchanged, and with LoadedVin equal to
                        ' VIN, RecheckVinProtected stays False until the VIN is edited.
                        title.ObjectState = Domain.DomainObjectStates.Unchanged
                        title.LoadedVin = title.VIN
                        Return title
                    End Using
                End Using
            End Function

            ''' <summary>Inserts a new title or updates a stored one, then writes its liens.</summary>
            Public Sub Save(ByVal title As BrateNo.Title)
                ' Taken once so the column names in the SQL and the parameter values below come
                ' from the same array in the same order; OleDb binds "?" parameters by position.
                Dim props = Columns
                ' Set before the values are gathered, so every save writes the new modification
                ' time.
                title.LastModDateTime = Now
                If title.EnteredDateTime Is Nothing Then title.EnteredDateTime = Now
                ' Only a new title still holding the placeholder that Copy sets takes the next
                ' number; a number already typed is kept.
                If title.ID = 0 AndAlso title.Number = "< - auto - >" Then title.Number = TakeNextNumber()
                Using cn = DataManager.OpenConnection()
                    ' Every column is written either way, changed or not: with columns A and B
                    ' this gives "INSERT INTO Titles (A, B) VALUES (?, ?)" or "UPDATE Titles SET A
                    ' = ?, B = ? WHERE ID = ?".
                    Dim sql = If(title.ID = 0,
                        "INSERT INTO Titles (" & String.Join(", ", props.Select(Function(p) p.Name)) & ") VALUES (" & String.Join(", ", props.Select(Function(p) "?")) & ")",
                        "UPDATE Titles SET " & String.Join(", ", props.Select(Function(p) p.Name & " = ?")) & " WHERE ID = ?")
                    Using cmd As New OleDbCommand(sql, cn)
                        For Each prop In props
                            Dim value = prop.GetValue(title)
                            ' A Char is sent as a one-character string and Nothing as DBNull.
                            cmd.Parameters.AddWithValue("?", If(TypeOf value Is Char, CObj(CStr(value)), If(value, DBNull.Value)))
                        Next
                        ' The ID goes last to match the final "?" of the WHERE clause.
                        If title.ID <> 0 Then cmd.Parameters.AddWithValue("?", title.ID)
                        cmd.ExecuteNonQuery()
                        If title.ID = 0 Then
                            ' Parameters are cleared because the follow-up query has no
                            ' placeholders.
                            cmd.Parameters.Clear()
                            cmd.CommandText = "SELECT MAX(ID) FROM Titles"
                            ' The largest ID in Titles, read on the same connection right after
                            ' the insert, becomes the title's ID.
                            title.ID = CInt(cmd.ExecuteScalar())
                        End If
                    End Using
                    ' A TitleAction set by the caller wins; otherwise the built SQL decides,
                    ' checked on the SQL text because title.ID is no longer 0 after an insert.
                    Dim action = If(title.TitleAction, If(sql.StartsWith("INSERT"), Domain.LogActionTypes.Insert, Domain.LogActionTypes.Update))
                    ' Each save writes one event-log row on the same connection, before any lien
                    ' is written.
                    Using cmd As New OleDbCommand("INSERT INTO TitlesEventLog (Title, UserID, EventDateTime, Details, TitleID, Workstation, EntryDateTime, ActionType) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", cn)
                        Dim user = Domain.EventManager.CurrentUser
                        ' The eight values follow the column order above; the user is the current
                        ' one when there is one, else the title's IssuedBy, else 0.
                        For Each value As Object In {title.Number, If(user IsNot Nothing, user.UserID, title.IssuedBy.GetValueOrDefault()), Now, "Title " & title.Number & " saved.", title.ID, Environment.MachineName, Now, action.ToString()}
                            cmd.Parameters.AddWithValue("?", If(value, DBNull.Value))
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                    ' Cleared so the next save falls back to deciding by the row again.
                    title.TitleAction = Nothing
                    ' Liens are written after the title so a new title's ID is known; only the
                    ' liens already in the collection are saved, since iterating TitleLiens does
                    ' not load them.
                    For Each lien In title.TitleLiens
                        lien.TitleID = title.ID
                        If lien.Number Is Nothing Then lien.Number = title.Number
                        LienProvider.Save(cn, lien)
                    Next
                End Using
                ' With every write done the title counts as unchanged, its VIN as checked, and its
                ' liens as loaded, so Title.Liens will not read them again.
                title.ObjectState = Domain.DomainObjectStates.Unchanged
                title.LoadedVin = title.VIN
                title.TitleLiens.IsLoaded = True
            End Sub

            ''' <summary>The office's next title number (TitlesNextAutoNumber in its format, the bare number without one); the sequence moves on.</summary>
            Private Shared Function TakeNextNumber() As String
                Dim service As New BrateNo.Services.TitlesService(SqlConnectionString)
                ' Val reads the leading number of the unformatted next number, and anything that
                ' does not start with digits gives 0.
                Dim sequence As Integer = CInt(Val(service.GetNextTitleNumber(False)))
                ' A sequence below 1 restarts the stored next number at 1.
                If sequence < 1 Then
                    sequence = 1
                    AppOptions.SetOption(Options.Keys.NextAutoNumber, "1")
                End If
                Dim number As String = service.GetNextTitleNumber(True)
                ' The stored option moves to the following number: if the service gives 41 it
                ' becomes 42, and the formatted number is returned, or the bare 41 when the
                ' formatted one is empty.
                AppOptions.SetOption(Options.Keys.NextAutoNumber, CStr(sequence + 1))
                Return If(String.IsNullOrEmpty(number), CStr(sequence), number)
            End Function

            Public Sub DeleteLien(ByVal lien As Domain.TitleLien)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("DELETE FROM TitleLiens WHERE ID = ?", cn)
                    cmd.Parameters.AddWithValue("?", lien.ID)
                    cmd.ExecuteNonQuery()
                End Using
                ' Detached again, so saving the same object later inserts it as a new row; the
                ' lien stays in its title's collection.
                lien.EntityState = Domain.EntityState.Detached
            End Sub

            ''' <summary>A new title for the new owner; the vehicle, its brand and its unreleased liens carry over.</summary>
            Public Function CreateTransfer(ByVal previous As BrateNo.Title) As Domain.Title
                ' Built like the other new titles by Copy, but left in the Terminated state rather
                ' than Added.
                Dim title = Copy(previous, Domain.DomainObjectStates.Terminated)
                title.PriorTitleNumber = previous.Number
                ' Each name must be a property of BrateNo.Title; these owner, seller, purchase and
                ' odometer fields are emptied for the new owner.
                For Each prop In {"OwnerName", "OwnerName2", "OwnerAddress1", "OwnerAddress2", "OwnerCity", "OwnerState", "OwnerZip", "SellerName", "SellerName2", "SellerAddress1", "SellerAddress2", "SellerCity", "SellerState", "SellerZip", "SellerCustomerId", "PurchaseDate", "OdometerRead", "OdometerFlag"}
                    GetType(BrateNo.Title).GetProperty(prop).SetValue(title, Nothing)
                Next
                Return title
            End Function

            ''' <summary>A new title issued in lieu of the previous one, with its owner and liens.</summary>
            Public Function CreateInLieuOf(ByVal previous As BrateNo.Title) As Domain.Title
                ' The owner is kept; only the link back to the previous number is set after Copy
                ' cleared it.
                Dim title = Copy(previous, Domain.DomainObjectStates.Added)
                title.InLieuOfNumber = previous.Number
                Return title
            End Function

            ''' <summary>A duplicate of the previous title, with its owner and liens.</summary>
            Public Function CreateDuplicate(ByVal previous As BrateNo.Title) As Domain.Title
                ' As with in-lieu-of, the owner stays and only the duplicate link is set.
                Dim title = Copy(previous, Domain.DomainObjectStates.Added)
                title.DuplicateNumber = previous.Number
                Return title
            End Function

            Private Shared Function Copy(ByVal previous As BrateNo.Title, ByVal state As Domain.DomainObjectStates) As Domain.Title
                Dim title As New Domain.Title
                ' Every stored column of the previous title is set on the new one before some are
                ' cleared below.
                For Each prop In Columns
                    prop.SetValue(title, prop.GetValue(previous))
                Next
                ' The new title starts unpaid, not cancelled, surrendered or released, and without
                ' links to other titles; EnteredDateTime is cleared so Save stamps it anew.
                For Each prop In {"ReceiptID", "DocID", "Paid", "PaidDateTime", "PaidBy", "Cancelled", "CancelledDateTime", "CancelledDescription", "Surrendered", "SurrenderDateTime", "SurrenderReason", "Released", "ReleasedDateTime", "EnteredDateTime", "LastModDateTime", "PriorTitleNumber", "InLieuOfNumber", "DuplicateNumber"}
                    GetType(BrateNo.Title).GetProperty(prop).SetValue(title, Nothing)
                Next
                ' ID stays 0, so Save inserts the title and, seeing the placeholder, gives it the
                ' next number.
                title.Number = "< - auto - >"
                title.IssueDate = Now
                title.ObjectState = state
                ' The previous title's liens are read first if they never were, so its stored
                ' liens carry over too.
                If Not previous.TitleLiens.IsLoaded Then previous.TitleLiens.Load()
                ' A lien whose Released is Nothing counts as unreleased and is copied.
                For Each lien In previous.TitleLiens.Where(Function(l) Not l.Released.GetValueOrDefault())
                    Dim copied = LienProvider.Copy(lien)
                    ' Keeping the source's ID on a Detached lien makes CreatedOnOldTitle True;
                    ' Save still inserts it and replaces the ID with the new row's.
                    copied.ID = lien.ID
                    title.TitleLiens.Add(copied)
                Next
                Return title
            End Function
        End Class

        ''' <summary>Liens: read and written with their title.</summary>
        Public Class LienProvider

            ''' <summary>The last lien put on a title the user issued, to copy from.</summary>
            Public Function GetMostRecentLien(ByVal userId As Integer) As Domain.TitleLien
                ' FirstOrDefault gives Nothing when the user has issued no title with a lien.
                Return Read("SELECT TitleLiens.* FROM TitleLiens INNER JOIN Titles ON Titles.ID = TitleLiens.TitleID WHERE Titles.IssuedBy = ? ORDER BY TitleLiens.ID DESC LIMIT 1", userId).FirstOrDefault()
            End Function

            ''' <summary>
            ''' Shared by TitleLienCollection.Load and GetMostRecentLien; the one parameter is the
            ''' ID the query filters on.
            ''' </summary>
            Friend Shared Function Read(ByVal sql As String, ByVal id As Integer) As List(Of Domain.TitleLien)
                Dim liens As New List(Of Domain.TitleLien)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand(sql, cn)
                    cmd.Parameters.AddWithValue("?", id)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            ' Sequence counts 0, 1, 2 in the order the rows are read, and each
                            ' lien is Unchanged since it has a stored row.
                            Dim lien As New Domain.TitleLien With {.ID = CInt(dr("ID")), .EntityState = Domain.EntityState.Unchanged, .Sequence = liens.Count}
                            For Each column In Domain.TitleLien.Columns
                                Dim value = dr(column)
                                If IsDBNull(value) Then Continue For
                                Dim prop = GetType(Domain.TitleLien).GetProperty(column)
                                ' As for titles, a nullable property is converted to its
                                ' underlying type; null columns were skipped above and keep the
                                ' property's default.
                                prop.SetValue(lien, Convert.ChangeType(value, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)))
                            Next
                            ' A null Released is remembered as False.
                            lien.OriginalReleased = lien.Released.GetValueOrDefault()
                            lien.OriginalReleaseDate = lien.ReleaseDateTime
                            liens.Add(lien)
                        End While
                    End Using
                End Using
                Return liens
            End Function

            ''' <summary>
            ''' Runs on the caller's open connection, the one TitleProvider.Save writes the title
            ''' on.
            ''' </summary>
            Friend Shared Sub Save(ByVal cn As OleDbConnection, ByVal lien As Domain.TitleLien)
                Dim columns = Domain.TitleLien.Columns
                ' Detached means insert; any other state means update by ID.
                Dim isNew = lien.EntityState = Domain.EntityState.Detached
                Dim sql = If(isNew,
                    "INSERT INTO TitleLiens (" & String.Join(", ", columns) & ") VALUES (" & String.Join(", ", columns.Select(Function(c) "?")) & ")",
                    "UPDATE TitleLiens SET " & String.Join(", ", columns.Select(Function(c) c & " = ?")) & " WHERE ID = ?")
                Using cmd As New OleDbCommand(sql, cn)
                    For Each column In columns
                        ' Values follow Columns, the same order as the names in the SQL, and
                        ' Nothing goes as DBNull.
                        cmd.Parameters.AddWithValue("?", If(GetType(Domain.TitleLien).GetProperty(column).GetValue(lien), DBNull.Value))
                    Next
                    If Not isNew Then cmd.Parameters.AddWithValue("?", lien.ID)
                    cmd.ExecuteNonQuery()
                    If isNew Then
                        cmd.Parameters.Clear()
                        cmd.CommandText = "SELECT MAX(ID) FROM TitleLiens"
                        ' As with titles, the largest ID in TitleLiens becomes the new lien's ID.
                        lien.ID = CInt(cmd.ExecuteScalar())
                    End If
                End Using
                ' Once written the lien counts as stored, so its next save is an update.
                lien.EntityState = Domain.EntityState.Unchanged
            End Sub

            ''' <summary>
            ''' Only stored columns are copied; the copy keeps ID 0, the Detached state and default
            ''' editing values, so it is a new unsaved lien until a caller sets more.
            ''' </summary>
            Friend Shared Function Copy(ByVal lien As Domain.TitleLien) As Domain.TitleLien
                Dim copied As New Domain.TitleLien
                For Each column In Domain.TitleLien.Columns
                    Dim prop = GetType(Domain.TitleLien).GetProperty(column)
                    prop.SetValue(copied, prop.GetValue(lien))
                Next
                Return copied
            End Function
        End Class

        Partial Public Class Repository
            ''' <summary>
            ''' Each Repository holds one title provider and one lien provider for its lifetime.
            ''' </summary>
            Public ReadOnly Property Titles As New TitleProvider
            Public ReadOnly Property Liens As New LienProvider
        End Class

    End Namespace

End Namespace

Namespace BrateNo

    ''' <summary>What the title form keeps with a title beside its columns.</summary>
    Partial Public Class Title

        ''' <summary>
        ''' A title made in code starts as Added; Read and Save set it to Unchanged.
        ''' </summary>
        Private _objectState As CSA.Titles.Domain.DomainObjectStates = CSA.Titles.Domain.DomainObjectStates.Added
        Private _titleLiens As CSA.Titles.Domain.TitleLienCollection

        Public Property ObjectState As CSA.Titles.Domain.DomainObjectStates
            Get
                Return _objectState
            End Get
            Set(value As CSA.Titles.Domain.DomainObjectStates)
                _objectState = value
            End Set
        End Property

        ''' <summary>The VIN as read or last saved; a changed VIN is checked against the protected VINs again.</summary>
        Friend Property LoadedVin As String

        ''' <summary>The VIN changed since read or saved is one flagged as protected today.</summary>
        Public ReadOnly Property RecheckVinProtected As Boolean
            Get
                ' Short-circuiting keeps the protected-VIN lookup to a nonempty VIN that differs
                ' from LoadedVin: read as "ABC" and unedited gives False with no lookup, while
                ' editing it to "XYZ" makes each read of the property ask the provider.
                Return Not String.IsNullOrEmpty(VIN) AndAlso VIN <> LoadedVin AndAlso New CSA.Titles.Data.ProtectedVinProvider().GetReason(VIN) <> ""
            End Get
        End Property

        ''' <summary>"W" is a watercraft title; anything else a regular (automobile) title.</summary>
        Public Property TitleType As CSA.Titles.Domain.TitleTypes
            Get
                ' Any code other than W, including an unset one, reads as a regular title.
                Return If(TypeCode = "W"c, CSA.Titles.Domain.TitleTypes.Watercraft, CSA.Titles.Domain.TitleTypes.Regular)
            End Get
            Set(value As CSA.Titles.Domain.TitleTypes)
                ' Setting Regular always writes A, so a title read with another non-W code gets A
                ' once it is set.
                TypeCode = If(value = CSA.Titles.Domain.TitleTypes.Watercraft, "W"c, "A"c)
            End Set
        End Property

        ''' <summary>What the next save logs it did; an insert or update by the row when not set.</summary>
        Public Property TitleAction As CSA.Titles.Domain.LogActionTypes?

        ''' <summary>Add-ins still read the full return-to and seller names under these names.</summary>
        Public Property LongReturn As String
            Get
                Return ReturnToName
            End Get
            Set(value As String)
                ReturnToName = value
            End Set
        End Property

        Public Property LongSeller As String
            Get
                Return SellerName
            End Get
            Set(value As String)
                SellerName = value
            End Set
        End Property

        ''' <summary>The full name of the user who issued the title.</summary>
        Public ReadOnly Property IssuedByFullName As String
            Get
                ' No issuing user means an empty name without a query.
                If Not IssuedBy.HasValue Then Return ""
                Using cn = CSA.Titles.DataManager.OpenConnection(), cmd As New System.Data.OleDb.OleDbCommand("SELECT FullName FROM Users WHERE UserID = ?", cn)
                    cmd.Parameters.AddWithValue("?", IssuedBy.Value)
                    ' As with LienDocNum, a missing user or null name becomes an empty string, and
                    ' each read queries again.
                    Return cmd.ExecuteScalar() & ""
                End Using
            End Get
        End Property

        Public ReadOnly Property Status As String
            Get
                ' Cancelled is checked first, so a title both cancelled and surrendered shows
                ' "Cancelled"; surrendered with reason "Lost" shows "Surrendered Lost", and with
                ' no reason the trim leaves "Surrendered".
                If Cancelled.GetValueOrDefault() Then Return "Cancelled"
                If Surrendered.GetValueOrDefault() Then Return ("Surrendered " & SurrenderReason).Trim()
                Return "Active"
            End Get
        End Property

        ''' <summary>The liens the form edits; those of a stored title are read on Load.</summary>
        Public ReadOnly Property TitleLiens As CSA.Titles.Domain.TitleLienCollection
            Get
                ' Made on first use and left unloaded; Load or Title.Liens fills it.
                If _titleLiens Is Nothing Then _titleLiens = New CSA.Titles.Domain.TitleLienCollection(Me)
                Return _titleLiens
            End Get
        End Property

        Public ReadOnly Property Liens As IList(Of CSA.Titles.Domain.TitleLien)
            Get
                ' A stored title reads its liens once on first access here, while a new title (ID
                ' 0) never reads; TitleLiens itself never loads.
                If ID <> 0 AndAlso Not TitleLiens.IsLoaded Then TitleLiens.Load()
                Return TitleLiens
            End Get
        End Property
    End Class

End Namespace
