Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


Namespace BrateNo
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.GovernmentLots")>  _
	Public Class GovernmentLot
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ID As Integer
		
		Private _TRSID As Integer

        Private _Lot As String

        Private _LegalCompare As System.Nullable(Of Long)

        Private _Description As String

        Private _TRS As EntityRef(Of TRS)
		
		Public Sub New()
			MyBase.New
			Me._TRS = CType(Nothing, EntityRef(Of TRS))
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				If ((Me._ID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRSID", DbType:="Int NOT NULL")>  _
		Public Property TRSID() As Integer
			Get
				Return Me._TRSID
			End Get
			Set
				If ((Me._TRSID = value)  _
							= false) Then
					If Me._TRS.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._TRSID = value
					Me.SendPropertyChanged("TRSID")
				End If
			End Set
		End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot", DbType:="VarChar(20)")>
        Public Property Lot() As String
            Get
                Return Me._Lot
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Lot, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Lot = value
                    Me.SendPropertyChanged("Lot")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalCompare", DbType:="BigInt")>
        Public Property LegalCompare() As System.Nullable(Of Long)
            Get
                Return Me._LegalCompare
            End Get
            Set(ByVal value As System.Nullable(Of Long))
                If (Me._LegalCompare.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._LegalCompare = value
                    Me.SendPropertyChanged("LegalCompare")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="Varchar(50)", CanBeNull:=false)>
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Description, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Description = value
                    Me.SendPropertyChanged("Description")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TRS_GovernmentLot", Storage:="_TRS", ThisKey:="TRSID", OtherKey:="TRSID", IsForeignKey:=true)>
        Public Property TRS() As TRS
            Get
                Return Me._TRS.Entity
            End Get
            Set
                Dim previousValue As TRS = Me._TRS.Entity
                If ((Object.Equals(previousValue, value)  _
                            = false)  _
                            OrElse (Me._TRS.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (previousValue Is Nothing) = false Then
                        Me._TRS.Entity = Nothing
                        previousValue.GovernmentLots.Remove(Me)
                    End If
                    Me._TRS.Entity = value
                    If (value Is Nothing) = false Then
                        value.GovernmentLots.Add(Me)
                        Me._TRSID = value.TRSID
                    Else
                        Me._TRSID = CType(Nothing,Integer)
                    End If
                    Me.SendPropertyChanged("TRS")
                End If
            End Set
        End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging() 
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DocumentCheckout")>  _
	Public Class DocumentCheckout
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CheckoutID As Integer
		
		Private _DocID As System.Nullable(Of Integer)
		
		Private _UserID As System.Nullable(Of Integer)
		
		Private _Expires As System.Nullable(Of Date)
		
		Private _CheckedIn As System.Nullable(Of Boolean)
		
		Private _ApplicationID As String
		
		Private _Workstation As String
		
		Public Sub New()
			MyBase.New
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CheckoutID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CheckoutID() As Integer
			Get
				Return Me._CheckoutID
			End Get
			Set
				If ((Me._CheckoutID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CheckoutID = value
					Me.SendPropertyChanged("CheckoutID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Me._DocID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
		Public Property UserID() As System.Nullable(Of Integer)
			Get
				Return Me._UserID
			End Get
			Set
				If (Me._UserID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._UserID = value
					Me.SendPropertyChanged("UserID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Expires", DbType:="DateTime")>  _
		Public Property Expires() As System.Nullable(Of Date)
			Get
				Return Me._Expires
			End Get
			Set
				If (Me._Expires.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Expires = value
					Me.SendPropertyChanged("Expires")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CheckedIn", DbType:="Bit")>  _
		Public Property CheckedIn() As System.Nullable(Of Boolean)
			Get
				Return Me._CheckedIn
			End Get
			Set
				If (Me._CheckedIn.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CheckedIn = value
					Me.SendPropertyChanged("CheckedIn")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationID", DbType:="VarChar(36)")>  _
		Public Property ApplicationID() As String
			Get
				Return Me._ApplicationID
			End Get
			Set
				If (String.Equals(Me._ApplicationID, value) = false) Then
					Me.SendPropertyChanging
					Me._ApplicationID = value
					Me.SendPropertyChanged("ApplicationID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="VarChar(200)")>  _
		Public Property Workstation() As String
			Get
				Return Me._Workstation
			End Get
			Set
				If (String.Equals(Me._Workstation, value) = false) Then
					Me.SendPropertyChanging
					Me._Workstation = value
					Me.SendPropertyChanged("Workstation")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging() 
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PaymentTypes")>  _
	Public Class PaymentType
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _PaymentTypeID As Integer
		
		Private _Name As String
		
		Private _Reference As String
		
		Private _OnAccount As System.Nullable(Of Boolean)
		
		Private _RefRequired As System.Nullable(Of Boolean)
		
		Private _ChargeDefault As System.Nullable(Of Boolean)
		
		Private _NonChargeDefault As System.Nullable(Of Boolean)
		
		Private _Refund As System.Nullable(Of Boolean)
		
		Private _DefaultRefund As System.Nullable(Of Boolean)
		
		Private _NegativeRevenue As System.Nullable(Of Boolean)
		
		Private _AccountNumber As String
		
		Public Sub New()
			MyBase.New
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property PaymentTypeID() As Integer
			Get
				Return Me._PaymentTypeID
			End Get
			Set
				If ((Me._PaymentTypeID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._PaymentTypeID = value
					Me.SendPropertyChanged("PaymentTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(12)")>  _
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
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Reference", DbType:="VarChar(25)")>  _
		Public Property Reference() As String
			Get
				Return Me._Reference
			End Get
			Set
				If (String.Equals(Me._Reference, value) = false) Then
					Me.SendPropertyChanging
					Me._Reference = value
					Me.SendPropertyChanged("Reference")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OnAccount", DbType:="Bit")>  _
		Public Property OnAccount() As System.Nullable(Of Boolean)
			Get
				Return Me._OnAccount
			End Get
			Set
				If (Me._OnAccount.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._OnAccount = value
					Me.SendPropertyChanged("OnAccount")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefRequired", DbType:="Bit")>  _
		Public Property RefRequired() As System.Nullable(Of Boolean)
			Get
				Return Me._RefRequired
			End Get
			Set
				If (Me._RefRequired.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._RefRequired = value
					Me.SendPropertyChanged("RefRequired")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChargeDefault", DbType:="Bit")>  _
		Public Property ChargeDefault() As System.Nullable(Of Boolean)
			Get
				Return Me._ChargeDefault
			End Get
			Set
				If (Me._ChargeDefault.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ChargeDefault = value
					Me.SendPropertyChanged("ChargeDefault")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NonChargeDefault", DbType:="Bit")>  _
		Public Property NonChargeDefault() As System.Nullable(Of Boolean)
			Get
				Return Me._NonChargeDefault
			End Get
			Set
				If (Me._NonChargeDefault.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._NonChargeDefault = value
					Me.SendPropertyChanged("NonChargeDefault")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Refund", DbType:="Bit")>  _
		Public Property Refund() As System.Nullable(Of Boolean)
			Get
				Return Me._Refund
			End Get
			Set
				If (Me._Refund.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Refund = value
					Me.SendPropertyChanged("Refund")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultRefund", DbType:="Bit")>  _
		Public Property DefaultRefund() As System.Nullable(Of Boolean)
			Get
				Return Me._DefaultRefund
			End Get
			Set
				If (Me._DefaultRefund.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._DefaultRefund = value
					Me.SendPropertyChanged("DefaultRefund")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NegativeRevenue", DbType:="Bit")>  _
		Public Property NegativeRevenue() As System.Nullable(Of Boolean)
			Get
				Return Me._NegativeRevenue
			End Get
			Set
				If (Me._NegativeRevenue.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._NegativeRevenue = value
					Me.SendPropertyChanged("NegativeRevenue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountNumber", DbType:="VarChar(20)")>  _
		Public Property AccountNumber() As String
			Get
				Return Me._AccountNumber
			End Get
			Set
				If (String.Equals(Me._AccountNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._AccountNumber = value
					Me.SendPropertyChanged("AccountNumber")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging() 
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
End Namespace
