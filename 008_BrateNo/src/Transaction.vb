' Maps one row of dbo.Transactions to an object that LINQ to SQL can load, track and save. Each
' column has a private field named by its Storage setting, which LINQ to SQL fills directly when
' it reads a row, and a public property for callers. Each setter raises PropertyChanging before
' and PropertyChanged after a real change. The two Send helpers at the end are how each setter
' raises those events, so a DataContext listening to them learns of each edit before the field is
' overwritten.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Transactions")>  _
Public Class Transaction
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is passed for every PropertyChanging event,
	''' so raising it allocates nothing, but a listener cannot tell from it which property is about
	''' to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Holds the Integer default 0 unless set; after an insert, AutoSync.OnInsert makes LINQ to SQL
	''' read the generated identity back into this field.
	''' </summary>
	Private _TransactionID As Integer
	
	''' <summary>
	''' None of these nullable Integer keys carries an association attribute, so nothing in this
	''' class keeps them in line with a related object; Nothing maps to a NULL column.
	''' </summary>
	Private _ReceiptID As System.Nullable(Of Integer)
	
	Private _ReceiptItemID As System.Nullable(Of Integer)
	
	Private _AccountID As System.Nullable(Of Integer)
	
	Private _DocumentID As System.Nullable(Of Integer)
	
	Private _FeeItemID As System.Nullable(Of Integer)
	
	Private _RefTransID As System.Nullable(Of Integer)
	
	Private _POAReceiptID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Money column: SQL Server money keeps four decimal places, so a Decimal with a finer fraction
	''' is not stored exactly.
	''' </summary>
	Private _Amount As System.Nullable(Of Decimal)
	
	Private _PaymentReference As String
	
	Private _PaymentType As String
	
	Private _TransactionType As String
	
	''' <summary>
	''' Void and ReceiptVoid are nullable bits with three states each: True, False and Nothing for
	''' NULL.
	''' </summary>
	Private _Void As System.Nullable(Of Boolean)
	
	Private _ReceiptVoid As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nothing in this class sets this value, so it stays Nothing unless a caller or the loaded row
	''' supplies one.
	''' </summary>
	Private _CreatedDateStamp As System.Nullable(Of Date)
	
    ''' <summary>
    ''' IsDbGenerated makes LINQ to SQL leave this column out of the INSERT it builds, so a value
    ''' set here before insertion is not what the row gets.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
	Public Property TransactionID() As Integer
		Get
			Return Me._TransactionID
		End Get
		Set
			' Comparing first means that assigning the current value again raises neither event,
			' so the tracker never records an edit that changes nothing.
			If ((Me._TransactionID = value)  _
						= false) Then
				' PropertyChanging goes out before the field is written so that a listener copying
				' original values still sees the old one.
				Me.SendPropertyChanging
				Me._TransactionID = value
				Me.SendPropertyChanged("TransactionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int")>  _
	Public Property ReceiptID() As System.Nullable(Of Integer)
		Get
			Return Me._ReceiptID
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal and a value versus Nothing as
			' different, so setting Nothing over Nothing is a no-op, while setting 5 over Nothing
			' raises both events.
			If (Me._ReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptID = value
				Me.SendPropertyChanged("ReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", DbType:="Int")>  _
	Public Property ReceiptItemID() As System.Nullable(Of Integer)
		Get
			Return Me._ReceiptItemID
		End Get
		Set
			If (Me._ReceiptItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptItemID = value
				Me.SendPropertyChanged("ReceiptItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountID", DbType:="Int")>  _
	Public Property AccountID() As System.Nullable(Of Integer)
		Get
			Return Me._AccountID
		End Get
		Set
			If (Me._AccountID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AccountID = value
				Me.SendPropertyChanged("AccountID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentID", DbType:="Int")>  _
	Public Property DocumentID() As System.Nullable(Of Integer)
		Get
			Return Me._DocumentID
		End Get
		Set
			If (Me._DocumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocumentID = value
				Me.SendPropertyChanged("DocumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeItemID", DbType:="Int")>  _
	Public Property FeeItemID() As System.Nullable(Of Integer)
		Get
			Return Me._FeeItemID
		End Get
		Set
			If (Me._FeeItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FeeItemID = value
				Me.SendPropertyChanged("FeeItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefTransID", DbType:="Int")>  _
	Public Property RefTransID() As System.Nullable(Of Integer)
		Get
			Return Me._RefTransID
		End Get
		Set
			If (Me._RefTransID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RefTransID = value
				Me.SendPropertyChanged("RefTransID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_POAReceiptID", DbType:="Int")>  _
	Public Property POAReceiptID() As System.Nullable(Of Integer)
		Get
			Return Me._POAReceiptID
		End Get
		Set
			If (Me._POAReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._POAReceiptID = value
				Me.SendPropertyChanged("POAReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Amount", DbType:="Money")>  _
	Public Property Amount() As System.Nullable(Of Decimal)
		Get
			Return Me._Amount
		End Get
		Set
			If (Me._Amount.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Amount = value
				Me.SendPropertyChanged("Amount")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column holds at most 20 characters, and the setter does not check length.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentReference", DbType:="VarChar(20)")>  _
	Public Property PaymentReference() As String
		Get
			Return Me._PaymentReference
		End Get
		Set
			' Shared String.Equals compares ordinally and case-sensitively and accepts Nothing on
			' either side, so "abc" to "ABC" counts as a change, and so does Nothing to an empty
			' string.
			If (String.Equals(Me._PaymentReference, value) = false) Then
				Me.SendPropertyChanging
				Me._PaymentReference = value
				Me.SendPropertyChanged("PaymentReference")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentType", DbType:="VarChar(20)")>  _
	Public Property PaymentType() As String
		Get
			Return Me._PaymentType
		End Get
		Set
			If (String.Equals(Me._PaymentType, value) = false) Then
				Me.SendPropertyChanging
				Me._PaymentType = value
				Me.SendPropertyChanged("PaymentType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionType", DbType:="VarChar(50)")>  _
	Public Property TransactionType() As String
		Get
			Return Me._TransactionType
		End Get
		Set
			If (String.Equals(Me._TransactionType, value) = false) Then
				Me.SendPropertyChanging
				Me._TransactionType = value
				Me.SendPropertyChanged("TransactionType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Void", DbType:="Bit")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptVoid", DbType:="Bit")>  _
	Public Property ReceiptVoid() As System.Nullable(Of Boolean)
		Get
			Return Me._ReceiptVoid
		End Get
		Set
			If (Me._ReceiptVoid.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptVoid = value
				Me.SendPropertyChanged("ReceiptVoid")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedDateStamp", DbType:="DateTime")>  _
	Public Property CreatedDateStamp() As System.Nullable(Of Date)
		Get
			Return Me._CreatedDateStamp
		End Get
		Set
			If (Me._CreatedDateStamp.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CreatedDateStamp = value
				Me.SendPropertyChanged("CreatedDateStamp")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Every setter calls this before writing its field; the hidden PropertyChangingEvent field is
	''' Nothing while no handler is attached, and the test skips the raise then.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
	End Sub
	
	''' <summary>
	''' Runs after the field is written and builds a new args object carrying the property name, so
	''' listeners can refresh just that member.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
	End Sub
End Class

End Namespace
