' Maps three database tables and one query result shape onto LINQ to SQL classes, each storing
' column values in the private field named by its Column attribute's Storage setting. Table class
' setters write only when the value differs, raising PropertyChanging before the write and
' PropertyChanged after, so LINQ to SQL change tracking sees edits. SubdivisionUnits and
' ReceiptItemReturnTo hold an EntityRef to a parent row. Their association setters keep the
' parent's child collection and the foreign key field in step, while the raw key setters refuse
' changes once that reference is loaded or assigned. GetPartiesContainsResult raises no events.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

Namespace BrateNo

    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.BookVaultImages")> _
    Partial Public Class BookVaultImage
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' Backing field for the identity key; a fresh instance holds 0 here until an insert is
        ''' submitted and the generated value is synced back.
        ''' </summary>
        Private _BookVaultImagesID As Integer

        Private _RelativePath As String

        Private _FileName As String

        ''' <summary>
        ''' Nothing here stands for a NULL in the Int column; the same holds for the two key fields
        ''' below.
        ''' </summary>
        Private _PageNumber As System.Nullable(Of Integer)

        Private _CreatedDocID As System.Nullable(Of Integer)

        Private _BookVaultID As System.Nullable(Of Integer)

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Has no association to prepare, unlike the constructors of the two classes that hold a
        ''' parent reference.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' IsDbGenerated makes LINQ to SQL leave this column out of the insert and let the identity
        ''' supply it, and AutoSync OnInsert reads the generated number back into the field
        ''' afterwards.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BookVaultImagesID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property BookVaultImagesID() As Integer
            Get
                Return Me._BookVaultImagesID
            End Get
            Set(value As Integer)
                ' Comparing first means assigning the same value raises no events, so an unchanged
                ' row is not treated as modified; SendPropertyChanging comes before the write so
                ' listeners still see the old state.
                If (Not (Me._BookVaultImagesID = value)) Then
                    Me.SendPropertyChanging()
                    Me._BookVaultImagesID = value
                    Me.SendPropertyChanged("BookVaultImagesID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null with room for 255 characters, but the setter itself checks neither the
        ''' length nor Nothing.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelativePath", DbType:="VARCHAR(255)", CanBeNull:=False)> _
        Public Property RelativePath() As String
            Get
                Return Me._RelativePath
            End Get
            Set(value As String)
                ' The shared String.Equals copes with Nothing on either side: Nothing against
                ' Nothing counts as equal and raises nothing, while Nothing against abc counts as
                ' a change.
                If (String.Equals(Me._RelativePath, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RelativePath = value
                    Me.SendPropertyChanged("RelativePath")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Limited to 30 characters by its column type, far shorter than RelativePath; the setter
        ''' does not trim longer names.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileName", DbType:="VARCHAR(30)", CanBeNull:=False)> _
        Public Property FileName() As String
            Get
                Return Me._FileName
            End Get
            Set(value As String)
                If (String.Equals(Me._FileName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._FileName = value
                    Me.SendPropertyChanged("FileName")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageNumber", DbType:="Int")> _
        Public Property PageNumber() As System.Nullable(Of Integer)
            Get
                Return Me._PageNumber
            End Get
            Set(value As System.Nullable(Of Integer))
                ' Nullable Equals treats two Nothing values as equal and Nothing against a number
                ' as different, so going from Nothing to 3 or from 3 back to Nothing raises both
                ' events, while 3 to 3 raises none.
                If (Me._PageNumber.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._PageNumber = value
                    Me.SendPropertyChanged("PageNumber")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedDocID", DbType:="Int")> _
        Public Property CreatedDocID() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedDocID
            End Get
            Set(value As System.Nullable(Of Integer))
                If (Me._CreatedDocID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CreatedDocID = value
                    Me.SendPropertyChanged("CreatedDocID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Plain nullable column with no association attribute, so nothing in this class keeps it
        ''' consistent with any parent object.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BookVaultID", DbType:="Int")> _
        Public Property BookVaultID() As System.Nullable(Of Integer)
            Get
                Return Me._BookVaultID
            End Get
            Set(value As System.Nullable(Of Integer))
                If (Me._BookVaultID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._BookVaultID = value
                    Me.SendPropertyChanged("BookVaultID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Passes one shared argument object with an empty property name, and only when a handler
        ''' is attached; PropertyChangingEvent is the hidden delegate field Visual Basic creates for
        ''' the PropertyChanging event.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If

        End Sub

        ''' <summary>
        ''' Unlike the changing notice, this builds fresh arguments carrying the property name, so
        ''' listeners learn which column changed.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(propertyName As [String])

            If ((Me.PropertyChangedEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If

        End Sub

        ''' <summary>
        ''' Shared by every instance because the changing notice carries no per-property data, so
        ''' one allocation serves all calls.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    End Class


End Namespace


Namespace BrateNo

    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SubdivisionUnits")> _
    Partial Public Class SubdivisionUnits
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        Private _ID As Integer

        ''' <summary>
        ''' Foreign key to the parent Subdivision; the Subdivision setter also writes this field
        ''' directly, bypassing the checking SubdivisionID setter.
        ''' </summary>
        Private _SubdivisionID As System.Nullable(Of Integer)

        Private _Block As String

        Private _Lot As String

        Private _Notes As String

        ''' <summary>
        ''' Maps a BIT NOT NULL column, so a new instance starts as False until set.
        ''' </summary>
        Private _Status As Boolean

        ''' <summary>
        ''' Holds the parent Subdivision row, loaded on demand or assigned through the Subdivision
        ''' property.
        ''' </summary>
        Private _Subdivision As System.Data.Linq.EntityRef(Of Subdivision)

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
            MyBase.New()
            ' Must run before any property is set, because the SubdivisionID and Subdivision
            ' setters read HasLoadedOrAssignedValue from this reference.
            Me._Subdivision = New System.Data.Linq.EntityRef(Of Subdivision)
        End Sub

        ''' <summary>
        ''' Marked as generated and synced on insert, so the database supplies the key and it is
        ''' read back after SubmitChanges; a new instance holds 0 until then.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="INT NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(value As Integer)
                If ((Me._ID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", DbType:="Int")> _
        Public Property SubdivisionID() As System.Nullable(Of Integer)
            Get
                Return Me._SubdivisionID
            End Get
            Set(value As System.Nullable(Of Integer))

                ' The raw key may change only while the parent reference is untouched. Once a
                ' Subdivision has been loaded or assigned, this throws
                ' ForeignKeyReferenceAlreadyHasValueException, and callers must set the
                ' Subdivision property instead, which moves key and reference together. The check
                ' precedes SendPropertyChanging, so a rejected change raises no events.
                If (Me._SubdivisionID.Equals(value) = False) Then

                    If Me._Subdivision.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If

                    Me.SendPropertyChanging()
                    Me._SubdivisionID = value
                    Me.SendPropertyChanged("SubdivisionID")

                End If

            End Set
        End Property

        ''' <summary>
        ''' Holds at most four characters per its column type; Block, Lot and Notes are nullable
        ''' columns, so Nothing is a valid value for each.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Block", DbType:="VARCHAR(4)")> _
        Public Property Block() As String
            Get
                Return Me._Block
            End Get
            Set(value As String)

                If (String.Equals(Me._Block, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Block = value
                    Me.SendPropertyChanged("Block")
                End If

            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot", DbType:="VARCHAR(10)")> _
        Public Property Lot() As String
            Get
                Return Me._Lot
            End Get
            Set(value As String)

                If (String.Equals(Me._Lot, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Lot = value
                    Me.SendPropertyChanged("Lot")
                End If

            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VARCHAR(MAX)")> _
        Public Property Notes() As String
            Get
                Return Me._Notes
            End Get
            Set(value As String)

                If (String.Equals(Me._Notes, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Notes = value
                    Me.SendPropertyChanged("Notes")
                End If

            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Status", DbType:="BIT NOT NULL")> _
        Public Property Status() As Boolean
            Get
                Return Me._Status
            End Get
            Set(value As Boolean)

                If ((Me._Status = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Status = value
                    Me.SendPropertyChanged("Status")
                End If

            End Set
        End Property

        ''' <summary>
        ''' ThisKey and OtherKey pair this row's SubdivisionID with the parent's SubdivisionID, and
        ''' IsForeignKey marks this side as the child that owns the key field.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Subdivision_SubdivisionUnits", Storage:="_Subdivision", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID", IsForeignKey:=True)> _
        Public Property Subdivision() As Subdivision
            Get
                Return Me._Subdivision.Entity
            End Get
            Set(value As Subdivision)

                ' Captured before anything changes so the old parent can be detached afterwards.
                Dim previousValue As Subdivision = Me._Subdivision.Entity

                ' Runs when the parent differs or when the reference has never been loaded or
                ' assigned. Example: on a new unit, assigning Nothing gives previousValue Nothing
                ' and value Nothing, which are equal, but HasLoadedOrAssignedValue is False, so
                ' the branch still runs, marks the reference as assigned and sets the key to
                ' Nothing.
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._Subdivision.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()

                    ' The reference is cleared before the removal from the old parent's
                    ' collection, so if that removal leads back into this setter with Nothing, it
                    ' finds the reference already Nothing and loaded and does nothing.
                    If ((Not (previousValue) Is Nothing)) Then
                        Me._Subdivision.Entity = Nothing
                        previousValue.SubdivisionUnits.Remove(Me)
                    End If

                    ' The new parent is stored before this unit is added to its collection, so any
                    ' code reacting to the Add already sees this unit pointing at it.
                    Me._Subdivision.Entity = value

                    If ((Not (value) Is Nothing)) Then
                        value.SubdivisionUnits.Add(Me)
                        ' Written to the field directly rather than through SubdivisionID, whose
                        ' setter would throw now that the reference holds an assigned value; a
                        ' parent whose SubdivisionID is 12 leaves 12 here.
                        Me._SubdivisionID = value.SubdivisionID
                    Else
                        ' Detaching from a parent leaves a null key, so the SubdivisionID column
                        ' becomes NULL when the row is saved.
                        Me._SubdivisionID = New System.Nullable(Of Integer)()
                    End If

                    ' Only Subdivision is reported even though the key field changed as well, so a
                    ' listener watching SubdivisionID gets no notice.
                    Me.SendPropertyChanged("Subdivision")

                End If

            End Set
        End Property

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If

        End Sub

        Protected Overridable Sub SendPropertyChanged(propertyName As [String])

            If ((Me.PropertyChangedEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If

        End Sub

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    End Class
End Namespace


Namespace BrateNo

    Partial Public Class GetPartiesContainsResult
        ''' <summary>
        ''' Declared without a Table attribute or change events, so its Column attributes only tell
        ''' LINQ to SQL which result columns fill which fields, and instances are not
        ''' change-tracked.
        ''' </summary>
        Private _PartyID As Integer

        Private _DocID As System.Nullable(Of Integer)

        Private _PartyName As String

        Private _PartyType As System.Nullable(Of Integer)

        Private _SortOrder As System.Nullable(Of Integer)

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyID", DbType:="Int NOT NULL")> _
        Public Property PartyID() As Integer
            Get
                Return Me._PartyID
            End Get
            Set(value As Integer)
                ' The comparison only avoids a redundant write; with no events to raise it has no
                ' other effect.
                If ((Me._PartyID = value) = False) Then
                    Me._PartyID = value
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")> _
        Public Property DocID() As System.Nullable(Of Integer)
            Get
                Return Me._DocID
            End Get
            Set(value As System.Nullable(Of Integer))
                If (Me._DocID.Equals(value) = False) Then
                    Me._DocID = value
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyName", DbType:="VarChar(70)")> _
        Public Property PartyName() As String
            Get
                Return Me._PartyName
            End Get
            Set(value As String)
                If (String.Equals(Me._PartyName, value) = False) Then
                    Me._PartyName = value
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyType", DbType:="Int")> _
        Public Property PartyType() As System.Nullable(Of Integer)
            Get
                Return Me._PartyType
            End Get
            Set(value As System.Nullable(Of Integer))
                If (Me._PartyType.Equals(value) = False) Then
                    Me._PartyType = value
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")> _
        Public Property SortOrder() As System.Nullable(Of Integer)
            Get
                Return Me._SortOrder
            End Get
            Set(value As System.Nullable(Of Integer))
                If (Me._SortOrder.Equals(value) = False) Then
                    Me._SortOrder = value
                End If
            End Set
        End Property

    End Class
End Namespace


Namespace BrateNo

    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReceiptItemReturnTos")> _
    Partial Public Class ReceiptItemReturnTo
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        Private _ReceiptItemReturnToID As Integer

        ''' <summary>
        ''' Non-nullable foreign key to the parent ReceiptItem, so unlike SubdivisionUnits there is
        ''' no empty state; a detached row carries 0.
        ''' </summary>
        Private _ReceiptItemID As Integer

        Private _Name As String

        Private _Address1 As String

        Private _Address2 As String

        Private _City As String

        Private _State As String

        Private _Zip As String

        Private _ReceiptItem As System.Data.Linq.EntityRef(Of ReceiptItem)

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New()
            MyBase.New()
            Me._ReceiptItem = New System.Data.Linq.EntityRef(Of ReceiptItem)
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemReturnToID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ReceiptItemReturnToID() As Integer
            Get
                Return Me._ReceiptItemReturnToID
            End Get
            Set(value As Integer)
                If (Me._ReceiptItemReturnToID <> value) Then
                    Me.SendPropertyChanging()
                    Me._ReceiptItemReturnToID = value
                    Me.SendPropertyChanged("ReceiptItemReturnToID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", DbType:="Int NOT NULL")> _
        Public Property ReceiptItemID() As Integer
            Get
                Return Me._ReceiptItemID
            End Get
            Set(value As Integer)
                If (Me._ReceiptItemID <> value) Then
                    ' Same guard as SubdivisionUnits.SubdivisionID: once the ReceiptItem is loaded
                    ' or assigned, the key can only move through the ReceiptItem property.
                    If Me._ReceiptItem.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._ReceiptItemID = value
                    Me.SendPropertyChanged("ReceiptItemID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Name is the only text column here declared NOT NULL; the address columns below accept
        ''' Nothing.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(value As String)
                If (String.Equals(Me._Name, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address1", DbType:="VarChar(50)")> _
        Public Property Address1() As String
            Get
                Return Me._Address1
            End Get
            Set(value As String)
                If (String.Equals(Me._Address1, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Address1 = value
                    Me.SendPropertyChanged("Address1")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address2", DbType:="VarChar(50)")> _
        Public Property Address2() As String
            Get
                Return Me._Address2
            End Get
            Set(value As String)
                If (String.Equals(Me._Address2, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Address2 = value
                    Me.SendPropertyChanged("Address2")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="VarChar(50)")> _
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set(value As String)
                If (String.Equals(Me._City, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._City = value
                    Me.SendPropertyChanged("City")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Two characters at most per its column type; the setter does not check length.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="VarChar(2)")> _
        Public Property State() As String
            Get
                Return Me._State
            End Get
            Set(value As String)
                If (String.Equals(Me._State, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._State = value
                    Me.SendPropertyChanged("State")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Zip", DbType:="VarChar(10)")> _
        Public Property Zip() As String
            Get
                Return Me._Zip
            End Get
            Set(value As String)
                If (String.Equals(Me._Zip, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Zip = value
                    Me.SendPropertyChanged("Zip")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Links this row's ReceiptItemID to the parent's ReceiptItemID; the setter keeps the
        ''' parent's ReceiptItemReturnTos collection and this key consistent.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReceiptItem_ReceiptItemReturnTo", Storage:="_ReceiptItem", ThisKey:="ReceiptItemID", OtherKey:="ReceiptItemID", IsForeignKey:=True)> _
        Public Property ReceiptItem() As ReceiptItem
            Get
                Return Me._ReceiptItem.Entity
            End Get
            Set(value As ReceiptItem)
                Dim previousValue As ReceiptItem = Me._ReceiptItem.Entity
                ' Also runs on the first assignment to a never-loaded reference, even of Nothing,
                ' so that the reference becomes assigned and the key is reset.
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._ReceiptItem.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If ((Not (previousValue) Is Nothing)) Then
                        Me._ReceiptItem.Entity = Nothing
                        previousValue.ReceiptItemReturnTos.Remove(Me)
                    End If
                    Me._ReceiptItem.Entity = value
                    If ((Not (value) Is Nothing)) Then
                        value.ReceiptItemReturnTos.Add(Me)
                        ' Copies the parent's key straight into the field, bypassing the
                        ' ReceiptItemID setter that would throw now the reference is assigned; a
                        ' parent with ReceiptItemID 7 leaves 7 here.
                        Me._ReceiptItemID = value.ReceiptItemID
                    Else
                        ' New Integer() is 0, because the key column is NOT NULL and the field
                        ' cannot hold Nothing, so a detached row carries key 0 when saved.
                        Me._ReceiptItemID = New Integer()
                    End If
                    Me.SendPropertyChanged("ReceiptItem")
                End If
            End Set
        End Property

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    End Class

End Namespace
