' Maps four database tables to LINQ to SQL entity classes: SecurityPaperPrint,
' HistoricalIndexImage, HistoricalIndexListing and RecorderTermHistory. Each class stores its
' column values in private fields and exposes them through mapped properties that all follow the
' same setter pattern. A setter first compares the incoming value with the stored one and does
' nothing when they match. When they differ, it raises PropertyChanging, assigns the field, then
' raises PropertyChanged with the property's name. Because of this order, a listener on
' PropertyChanging sees the entity while it still holds its old value. Each class keeps one
' shared, nameless PropertyChangingEventArgs that it reuses for every changing notification.
Option Strict Off

Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel
Imports System


Namespace BrateNo
	''' <summary>
	''' Maps to dbo.SecurityPaperPrints. Each ColumnAttribute names a private field as its Storage,
	''' so LINQ to SQL fills those fields directly when it loads rows, without going through the
	''' setters and so without raising the change events.
	''' </summary>
	<Table(Name:="dbo.SecurityPaperPrints")> _
	Public Class SecurityPaperPrint
		Implements INotifyPropertyChanging, INotifyPropertyChanged

		#Region "Private Fields"
		''' <summary>
		''' Backing field for the identity key; it holds the Integer default until the database
		''' assigns a value on insert.
		''' </summary>
		Private _ID As Integer
		
		Private _ItemID As Integer
		
		Private _TypeID As System.Nullable(Of Integer)
		
		Private _IssuedByID As System.Nullable(Of Integer)
		
		Private _ReceiptID As System.Nullable(Of Integer)
		
		Private _Workstation As String
		
		Private _SerialNumber As String
		
		Private _IssuedTo As String
		
		Private _Relationship As String
		
		Private _Void As System.Nullable(Of Boolean)
		
		Private _VoidReason As String
		
		Private _PrintDateTime As System.Nullable(Of Date)
		
		''' <summary>
		''' Shared by every instance of this class and carries no property name. PropertyChanging
		''' only signals that some value is about to change, so one instance can be reused instead
		''' of allocating new args on every set.
		''' </summary>
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		#End Region
		
		#Region "Public Properties"
		''' <summary>
		''' IsDbGenerated together with AutoSync.OnInsert means the database produces this key, and
		''' after an insert is submitted the generated value is read back into _ID.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				' Equality guard: assigning the value already stored raises neither event, so
				' listeners record no change.
				If ((Me._ID = value)  _
							= false) Then
					' Changing must be raised before the field is assigned and Changed after it;
					' swapping the order would show listeners the new value as if it were the old
					' one.
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemID", DbType:="Int NOT NULL")> _
		Public Property ItemID() As Integer
			Get
				Return Me._ItemID
			End Get
			Set
				If ((Me._ItemID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ItemID = value
					Me.SendPropertyChanged("ItemID")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Nullable column; Nothing in the property corresponds to NULL in the Int column.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TypeID", DbType:="Int")> _
		Public Property TypeID() As System.Nullable(Of Integer)
			Get
				Return Me._TypeID
			End Get
			Set
				' Nullable(Of Integer).Equals treats two empty values as equal. Setting Nothing
				' when the field is already empty is therefore a no-op, while going from 5 to
				' Nothing makes Equals return False and raises both events.
				If (Me._TypeID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._TypeID = value
					Me.SendPropertyChanged("TypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IssuedByID", DbType:="Int")> _
		Public Property IssuedByID() As System.Nullable(Of Integer)
			Get
				Return Me._IssuedByID
			End Get
			Set
				If (Me._IssuedByID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._IssuedByID = value
					Me.SendPropertyChanged("IssuedByID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int")> _
		Public Property ReceiptID() As System.Nullable(Of Integer)
			Get
				Return Me._ReceiptID
			End Get
			Set
				If (Me._ReceiptID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptID = value
					Me.SendPropertyChanged("ReceiptID")
				End If
			End Set
		End Property
		
		''' <summary>
		''' VarChar(50) in DbType; the setter itself does not check string length.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="VarChar(50)")> _
		Public Property Workstation() As String
			Get
				Return Me._Workstation
			End Get
			Set
				' The shared String.Equals accepts Nothing on either side and compares ordinally
				' with case sensitivity. "ab" to "AB" counts as a change, and so does Nothing to
				' an empty string, because the two are distinct values.
				If (String.Equals(Me._Workstation, value) = false) Then
					Me.SendPropertyChanging
					Me._Workstation = value
					Me.SendPropertyChanged("Workstation")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SerialNumber", DbType:="VarChar(50)")> _
		Public Property SerialNumber() As String
			Get
				Return Me._SerialNumber
			End Get
			Set
				If (String.Equals(Me._SerialNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._SerialNumber = value
					Me.SendPropertyChanged("SerialNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IssuedTo", DbType:="VarChar(75)")> _
		Public Property IssuedTo() As String
			Get
				Return Me._IssuedTo
			End Get
			Set
				If (String.Equals(Me._IssuedTo, value) = false) Then
					Me.SendPropertyChanging
					Me._IssuedTo = value
					Me.SendPropertyChanged("IssuedTo")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Relationship", DbType:="VarChar(50)")> _
		Public Property Relationship() As String
			Get
				Return Me._Relationship
			End Get
			Set
				If (String.Equals(Me._Relationship, value) = false) Then
					Me.SendPropertyChanging
					Me._Relationship = value
					Me.SendPropertyChanged("Relationship")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Nullable Boolean mapped to Bit, so it has three states: True, False and Nothing for
		''' NULL; the Equals guard below tells all three apart.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Void", DbType:="Bit")> _
		Public Property Void() As System.Nullable(Of Boolean)
			Get
				Return Me._Void
			End Get
			Set
				If (Me._Void.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Void = value
					Me.SendPropertyChanged("Void")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VoidReason", DbType:="VarChar(150)")> _
		Public Property VoidReason() As String
			Get
				Return Me._VoidReason
			End Get
			Set
				If (String.Equals(Me._VoidReason, value) = false) Then
					Me.SendPropertyChanging
					Me._VoidReason = value
					Me.SendPropertyChanged("VoidReason")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Nullable Date; Equals compares the full date and time value, so a change in time alone
		''' still raises the events.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrintDateTime", DbType:="DateTime")> _
		Public Property PrintDateTime() As System.Nullable(Of Date)
			Get
				Return Me._PrintDateTime
			End Get
			Set
				If (Me._PrintDateTime.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._PrintDateTime = value
					Me.SendPropertyChanged("PrintDateTime")
				End If
			End Set
		End Property
		#End Region
		
		#Region "Public Events"
		''' <summary>
		''' Raised with the shared nameless args before any mapped field changes.
		''' </summary>
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		''' <summary>
		''' Raised after a field changes, carrying the name of the public property rather than the
		''' name of the storage field.
		''' </summary>
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		#End Region
		
		#Region "Protected Methods"
		''' <summary>
		''' Visual Basic exposes the event's delegate as PropertyChangingEvent; when no handler is
		''' attached it is Nothing and the event is skipped. The method is Overridable so a derived
		''' class can add work to every changing notification.
		''' </summary>
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		''' <summary>
		''' Builds fresh args on each call, because the property name differs per setter and
		''' listeners use it to tell which property changed.
		''' </summary>
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		#End Region
	End Class
	
	''' <summary>
	''' Maps to dbo.HistoricalIndexImages and uses the same field, setter and event pattern as
	''' SecurityPaperPrint.
	''' </summary>
	<Table(Name:="dbo.HistoricalIndexImages")> _
	Public Class HistoricalIndexImage
		Implements INotifyPropertyChanging, INotifyPropertyChanged

		#Region "Private Fields"
		Private _HistoricalIndexImageID As Integer
		
		Private _ListingID As Integer

		Private _RelativePath As String

		Private _Filename As String

		Private _PageNumber As System.Nullable(Of Integer)
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		#End Region

		#Region "Public Properties"
		''' <summary>
		''' Database-generated identity key, read back into the field after insert as with
		''' SecurityPaperPrint.ID.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HistoricalIndexImageID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
		Public Property HistoricalIndexImageID() As Integer
			Get
				Return Me._HistoricalIndexImageID
			End Get
			Set
				If ((Me._HistoricalIndexImageID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._HistoricalIndexImageID = value
					Me.SendPropertyChanged("HistoricalIndexImageID")
				End If
			End Set
		End Property

		''' <summary>
		''' The property name differs from its storage field _ListingID; the attribute gives no
		''' Name, so the column is matched by the property name, and PropertyChanged also reports
		''' that name.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ListingID", DbType:="Int NOT NULL")> _
		Public Property HistoricalIndexListingID() As Integer
			Get
				Return Me._ListingID
			End Get
			Set
				If ((Me._ListingID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ListingID = value
					Me.SendPropertyChanged("HistoricalIndexListingID")
				End If
			End Set
		End Property

		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelativePath", DbType:="VarChar(30)")> _
		Public Property RelativePath() As String
			Get
				Return Me._RelativePath
			End Get
			Set
				' Ordinal, null-tolerant comparison, so a difference in case alone counts as a
				' change.
				If (String.Equals(Me._RelativePath, value) = false) Then
					Me.SendPropertyChanging
					Me._RelativePath = value
					Me.SendPropertyChanged("RelativePath")
				End If
			End Set
		End Property

		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Filename", DbType:="VarChar(30)")> _
		Public Property Filename() As String
			Get
				Return Me._Filename
			End Get
			Set
				If (String.Equals(Me._Filename, value) = false) Then
					Me.SendPropertyChanging
					Me._Filename = value
					Me.SendPropertyChanged("Filename")
				End If
			End Set
		End Property

		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageNumber", DbType:="Int NOT NULL")> _
		Public Property PageNumber() As System.Nullable(Of Integer)
			Get
				Return Me._PageNumber
			End Get
			Set
				' Nullable Equals guard: two empty values match, and an empty value never matches
				' a number.
				If (Me._PageNumber.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._PageNumber = value
					Me.SendPropertyChanged("PageNumber")
				End If
			End Set
		End Property
		#End Region

		#Region "Public Events"
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		#End Region

		#Region "Protected Methods"
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing) _
						= true) Then
				' Reuses the nameless shared args, as the other classes do.
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub

		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		#End Region
	End Class

	''' <summary>
	''' Maps to dbo.HistoricalIndexListings with the same notification pattern as the classes above.
	''' </summary>
	<Table(Name:="dbo.HistoricalIndexListings")> _
	Public Class HistoricalIndexListing
		Implements INotifyPropertyChanging, INotifyPropertyChanged

		#Region "Private Fields"
		Private _HistoricalIndexListingID As Integer

		Private _Name As String

		Private _ParentID As System.Nullable(Of Integer)

		Private _Restricted As System.Nullable(Of Boolean)
		
		Private _Removed As Boolean
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		#End Region

		#Region "Public Properties"
		''' <summary>
		''' Identity primary key generated by the database and synced back on insert.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HistoricalIndexListingID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
		Public Property HistoricalIndexListingID() As Integer
			Get
				Return Me._HistoricalIndexListingID
			End Get
			Set
				If ((Me._HistoricalIndexListingID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._HistoricalIndexListingID = value
					Me.SendPropertyChanged("HistoricalIndexListingID")
				End If
			End Set
		End Property

		''' <summary>
		''' CanBeNull:=false marks Name as a required column for LINQ to SQL, matching NOT NULL in
		''' DbType.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)> _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (String.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property

		''' <summary>
		''' Nullable integer; Nothing corresponds to NULL in the column.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ParentID", DbType:="Int NULL")> _
		Public Property ParentID() As System.Nullable(Of Integer)
			Get
				Return Me._ParentID
			End Get
			Set
				If (Me._ParentID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ParentID = value
					Me.SendPropertyChanged("ParentID")
				End If
			End Set
		End Property

		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Restricted", DbType:="Bit")> _
		Public Property Restricted() As System.Nullable(Of Boolean)
			Get
				Return Me._Restricted
			End Get
			Set
				' Nothing, True and False are three distinct states for Restricted, and moving
				' between any two of them raises both events.
				If (Me._Restricted.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Restricted = value
					Me.SendPropertyChanged("Restricted")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Removed", DbType:="Bit")> _
		Public Property Removed() As Boolean
			Get
				Return Me._Removed
			End Get
			Set
				' Removed is a plain Boolean, so a simple equality test is enough; it starts as
				' False until loaded or set.
				If ((Me._Removed = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._Removed = value
					Me.SendPropertyChanged("Removed")
				End If
			End Set
		End Property
		#End Region
		
		#Region "Public Events"
		''' <summary>
		''' Same event contract as the other entities: nameless args before a change.
		''' </summary>
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		#End Region

		#Region "Protected Methods"
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub

		''' <summary>
		''' Carries the changed property's name to listeners.
		''' </summary>
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		#End Region
	End Class

	''' <summary>
	''' Maps to dbo.RecorderTermHistory with the same notification pattern.
	''' </summary>
	<Table(Name:="dbo.RecorderTermHistory")> _
	Public Class RecorderTermHistory
		Implements INotifyPropertyChanging, INotifyPropertyChanged

		#Region "Private Fields"
		Private _RecorderTermHistoryId As Integer

		Private _Name As String

		Private _TermStart As Date

		Private _TermEnd As System.Nullable(Of Date)
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		#End Region

		#Region "Public Properties"
		''' <summary>
		''' Identity key produced by the database and copied back into the field after insert.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecorderTermHistoryId", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
		Public Property RecorderTermHistoryId() As Integer
			Get
				Return Me._RecorderTermHistoryId
			End Get
			Set
				If ((Me._RecorderTermHistoryId = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._RecorderTermHistoryId = value
					Me.SendPropertyChanged("RecorderTermHistoryId")
				End If
			End Set
		End Property

		''' <summary>
		''' Required column; CanBeNull:=false matches its NOT NULL DbType.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)> _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (String.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property

		''' <summary>
		''' Non-nullable Date; until it is loaded or set, the field holds Date's default value.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TermStart", DbType:="DateTime NOT NULL")> _
		Public Property TermStart() As Date
			Get
				Return Me._TermStart
			End Get
			Set
				' Date is not nullable here, so <> compares directly without the Equals form used
				' for the nullable fields.
				If (Me._TermStart <> value) Then
					Me.SendPropertyChanging
					Me._TermStart = value
					Me.SendPropertyChanged("TermStart")
				End If
			End Set
		End Property

		''' <summary>
		''' Nullable; Nothing corresponds to NULL in the DateTime column.
		''' </summary>
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TermEnd", DbType:="DateTime")> _
		Public Property TermEnd() As System.Nullable(Of Date)
			Get
				Return Me._TermEnd
			End Get
			Set
				' Nullable Equals: setting Nothing over Nothing is a no-op, while any change
				' between a date and Nothing raises both events.
				If (Me._TermEnd.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._TermEnd = value
					Me.SendPropertyChanged("TermEnd")
				End If
			End Set
		End Property

		#End Region

		#Region "Public Events"
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		#End Region

		#Region "Protected Methods"
		''' <summary>
		''' Skips raising when no handler is attached; Overridable so a derived class can extend it.
		''' </summary>
		Protected Overridable Sub SendPropertyChanging()
			If ((Not (Me.PropertyChangingEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub

		''' <summary>
		''' Raises PropertyChanged with new args that name the property just assigned.
		''' </summary>
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Not (Me.PropertyChangedEvent) Is Nothing) _
						= true) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		#End Region
	End Class
End Namespace
