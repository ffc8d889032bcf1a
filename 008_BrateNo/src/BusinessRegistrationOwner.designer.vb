Option Strict Off
Option Explicit On

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.BusinessRegistrationOwners")>  _
Public Class BusinessRegistrationOwner
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _BusinessRegistrationOwnerID As Integer
    
    Private _BusinessRegistrationID As Integer
    
    Private _OwnerFirstName As String
    
    Private _OwnerLastName As String
    
    Private _OwnerAddress As String
    
    Private _OwnerCity As String
    
    Private _OwnerState As String
    
    Private _OwnerZip As String
    
    Private _OwnerPhone As String
    
    Private _Sort As System.Nullable(Of Integer)
    
    Private _BusinessRegistration As System.Data.Linq.EntityRef(Of BusinessRegistration)
    
    Public Sub New()
        MyBase.New
        Me._BusinessRegistration = CType(Nothing,System.Data.Linq.EntityRef(Of BusinessRegistration))
    End Sub

    Public ReadOnly Property FullName() As String
        Get
            Return "" & OwnerFirstName & If(OwnerLastName = "", "", " " & OwnerLastName)
        End Get
    End Property

    Public Property AbbreviatedState() As String

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BusinessRegistrationOwnerID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property BusinessRegistrationOwnerID() As Integer
        Get
            Return Me._BusinessRegistrationOwnerID
        End Get
        Set
            If ((Me._BusinessRegistrationOwnerID = value)  _
                        = false) Then
                If Me._BusinessRegistration.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._BusinessRegistrationOwnerID = value
                Me.SendPropertyChanged("BusinessRegistrationOwnerID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BusinessRegistrationID", DbType:="Int NOT NULL")>  _
    Public Property BusinessRegistrationID() As Integer
        Get
            Return Me._BusinessRegistrationID
        End Get
        Set
            If ((Me._BusinessRegistrationID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BusinessRegistrationID = value
                Me.SendPropertyChanged("BusinessRegistrationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerFirstName", DbType:="VarChar(50)")>  _
    Public Property OwnerFirstName() As String
        Get
            Return Me._OwnerFirstName
        End Get
        Set
            If (String.Equals(Me._OwnerFirstName, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerFirstName = value
                Me.SendPropertyChanged("OwnerFirstName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerLastName", DbType:="VarChar(50)")>  _
    Public Property OwnerLastName() As String
        Get
            Return Me._OwnerLastName
        End Get
        Set
            If (String.Equals(Me._OwnerLastName, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerLastName = value
                Me.SendPropertyChanged("OwnerLastName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerAddress", DbType:="VarChar(150)")>  _
    Public Property OwnerAddress() As String
        Get
            Return Me._OwnerAddress
        End Get
        Set
            If (String.Equals(Me._OwnerAddress, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerAddress = value
                Me.SendPropertyChanged("OwnerAddress")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerCity", DbType:="VarChar(50)")>  _
    Public Property OwnerCity() As String
        Get
            Return Me._OwnerCity
        End Get
        Set
            If (String.Equals(Me._OwnerCity, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerCity = value
                Me.SendPropertyChanged("OwnerCity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerState", DbType:="VarChar(50)")>  _
    Public Property OwnerState() As String
        Get
            Return Me._OwnerState
        End Get
        Set
            If (String.Equals(Me._OwnerState, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerState = value
                Me.SendPropertyChanged("OwnerState")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerZip", DbType:="VarChar(10)")>  _
    Public Property OwnerZip() As String
        Get
            Return Me._OwnerZip
        End Get
        Set
            If (String.Equals(Me._OwnerZip, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerZip = value
                Me.SendPropertyChanged("OwnerZip")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerPhone", DbType:="VarChar(14)")>  _
    Public Property OwnerPhone() As String
        Get
            Return Me._OwnerPhone
        End Get
        Set
            If (String.Equals(Me._OwnerPhone, value) = false) Then
                Me.SendPropertyChanging
                Me._OwnerPhone = value
                Me.SendPropertyChanged("OwnerPhone")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort", DbType:="Int")>  _
    Public Property Sort() As System.Nullable(Of Integer)
        Get
            Return Me._Sort
        End Get
        Set
            If (Me._Sort.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Sort = value
                Me.SendPropertyChanged("Sort")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="BusinessRegistration_BusinessRegistrationOwner", Storage:="_BusinessRegistration", ThisKey:="BusinessRegistrationID", OtherKey:="BusinessRegistrationID", IsForeignKey:=true)>  _
    Public Property BusinessRegistration() As BusinessRegistration
        Get
            Return Me._BusinessRegistration.Entity
        End Get
        Set
            Dim previousValue As BusinessRegistration = Me._BusinessRegistration.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._BusinessRegistration.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((Not (previousValue) Is Nothing) _
                            = true) Then
                    Me._BusinessRegistration.Entity = Nothing
                    previousValue.BusinessRegistrationOwners.Remove(Me)
                End If
                Me._BusinessRegistration.Entity = value
                If ((Not (value) Is Nothing) _
                            = true) Then
                    value.BusinessRegistrationOwners.Add(Me)
                    Me._BusinessRegistrationID = value.BusinessRegistrationID
                Else
                    Me._BusinessRegistrationID = Nothing
                End If
                Me.SendPropertyChanged("BusinessRegistration")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

End Namespace
