Option Strict Off
Option Explicit On

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.BirthAndDeath")>  _
Partial Public Class BirthAndDeath
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private _BirthDeathID As Integer
    
    Private _DocID As Integer
    
    Private _Mother As String
    
    Private _Father As String
    
    Private _Gender As String
    
    Private _Ssn As String
    
    Private _BirthDate As System.Nullable(Of Date)
    
    Private _DeathDate As System.Nullable(Of Date)
    
    Private _CityBirth As String
    
    Private _CountyBirth As String
    
    Private _RecordType As String
    
    Private _FirstName As String
    
    Private _MiddleName As String
    
    Private _LastName As String
    
    Private _PlaceOfDeath As String
    
    Private _cemetery As String
    
    Private _Plot As String
    
    Private _Informant As String
    
    Private _Suffix As String
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BirthDeathID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property BirthDeathID() As Integer
        Get
            Return Me._BirthDeathID
        End Get
        Set
            If ((Me._BirthDeathID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BirthDeathID = value
                Me.SendPropertyChanged("BirthDeathID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
    Public Property DocID() As Integer
        Get
            Return Me._DocID
        End Get
        Set
            If ((Me._DocID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Mother", DbType:="VarChar(100)")>  _
    Public Property Mother() As String
        Get
            Return Me._Mother
        End Get
        Set
            If (String.Equals(Me._Mother, value) = false) Then
                Me.SendPropertyChanging
                Me._Mother = value
                Me.SendPropertyChanged("Mother")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Father", DbType:="VarChar(100)")>  _
    Public Property Father() As String
        Get
            Return Me._Father
        End Get
        Set
            If (String.Equals(Me._Father, value) = false) Then
                Me.SendPropertyChanging
                Me._Father = value
                Me.SendPropertyChanged("Father")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Gender", DbType:="VarChar(7)")>  _
    Public Property Gender() As String
        Get
            Return Me._Gender
        End Get
        Set
            If (String.Equals(Me._Gender, value) = false) Then
                Me.SendPropertyChanging
                Me._Gender = value
                Me.SendPropertyChanged("Gender")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Ssn", DbType:="VarChar(11)")>  _
    Public Property Ssn() As String
        Get
            Return Me._Ssn
        End Get
        Set
            If (String.Equals(Me._Ssn, value) = false) Then
                Me.SendPropertyChanging
                Me._Ssn = value
                Me.SendPropertyChanged("Ssn")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_BirthDate", DbType:="DateTime")>  _
    Public Property BirthDate() As System.Nullable(Of Date)
        Get
            Return Me._BirthDate
        End Get
        Set
            If (Me._BirthDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._BirthDate = value
                Me.SendPropertyChanged("BirthDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_DeathDate", DbType:="DateTime")>  _
    Public Property DeathDate() As System.Nullable(Of Date)
        Get
            Return Me._DeathDate
        End Get
        Set
            If (Me._DeathDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._DeathDate = value
                Me.SendPropertyChanged("DeathDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_CityBirth", DbType:="VarChar(50)")>  _
    Public Property CityBirth() As String
        Get
            Return Me._CityBirth
        End Get
        Set
            If (String.Equals(Me._CityBirth, value) = false) Then
                Me.SendPropertyChanging
                Me._CityBirth = value
                Me.SendPropertyChanged("CityBirth")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_CountyBirth", DbType:="VarChar(50)")>  _
    Public Property CountyBirth() As String
        Get
            Return Me._CountyBirth
        End Get
        Set
            If (String.Equals(Me._CountyBirth, value) = false) Then
                Me.SendPropertyChanging
                Me._CountyBirth = value
                Me.SendPropertyChanged("CountyBirth")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_RecordType", DbType:="VarChar(10)")>  _
    Public Property RecordType() As String
        Get
            Return Me._RecordType
        End Get
        Set
            If (String.Equals(Me._RecordType, value) = false) Then
                Me.SendPropertyChanging
                Me._RecordType = value
                Me.SendPropertyChanged("RecordType")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_FirstName", DbType:="VARCHAR(50)")>  _
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set
            If (String.Equals(Me._FirstName, value) = false) Then
                Me.SendPropertyChanging
                Me._FirstName = value
                Me.SendPropertyChanged("FirstName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_MiddleName", DbType:="VARCHAR(50)")>  _
    Public Property MiddleName() As String
        Get
            Return Me._MiddleName
        End Get
        Set
            If (String.Equals(Me._MiddleName, value) = false) Then
                Me.SendPropertyChanging
                Me._MiddleName = value
                Me.SendPropertyChanged("MiddleName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_LastName", DbType:="VARCHAR(50)")>  _
    Public Property LastName() As String
        Get
            Return Me._LastName
        End Get
        Set
            If (String.Equals(Me._LastName, value) = false) Then
                Me.SendPropertyChanging
                Me._LastName = value
                Me.SendPropertyChanged("LastName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_PlaceOfDeath", DbType:="VARCHAR(250)")>  _
    Public Property PlaceOfDeath() As String
        Get
            Return Me._PlaceOfDeath
        End Get
        Set
            If (String.Equals(Me._PlaceOfDeath, value) = false) Then
                Me.SendPropertyChanging
                Me._PlaceOfDeath = value
                Me.SendPropertyChanged("PlaceOfDeath")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_cemetery", DbType:="VARCHAR(100)")>  _
    Public Property Cemetery() As String
        Get
            Return Me._cemetery
        End Get
        Set
            If (String.Equals(Me._cemetery, value) = false) Then
                Me.SendPropertyChanging
                Me._cemetery = value
                Me.SendPropertyChanged("Cemetery")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Plot", DbType:="VARCHAR(200)")>  _
    Public Property Plot() As String
        Get
            Return Me._Plot
        End Get
        Set
            If (String.Equals(Me._Plot, value) = false) Then
                Me.SendPropertyChanging
                Me._Plot = value
                Me.SendPropertyChanged("Plot")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Informant", DbType:="VARCHAR(125)")>  _
    Public Property Informant() As String
        Get
            Return Me._Informant
        End Get
        Set
            If (String.Equals(Me._Informant, value) = false) Then
                Me.SendPropertyChanging
                Me._Informant = value
                Me.SendPropertyChanged("Informant")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Suffix", DbType:="VARCHAR(25)")>  _
    Public Property Suffix() As String
        Get
            Return Me._Suffix
        End Get
        Set
            If (String.Equals(Me._Suffix, value) = false) Then
                Me.SendPropertyChanging
                Me._Suffix = value
                Me.SendPropertyChanged("Suffix")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TorrensTransfers")> _
Partial Public Class TorrensTransfer
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private _TransferID As Integer

    Private _TransferFromID As System.Nullable(Of Integer)

    Private _TransferToID As System.Nullable(Of Integer)

    Private _TransferredFromCertificateNumber As String

    Private _TransferDate As System.Nullable(Of Date)

    Private _TransferredFromBook As String

    Private _TransferredFromPage As String

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property TransferID() As Integer
        Get
            Return Me._TransferID
        End Get
        Set
            If ((Me._TransferID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TransferID = value
                Me.SendPropertyChanged("TransferID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferFromID", DbType:="Int")>  _
    Public Property TransferFromID() As System.Nullable(Of Integer)
        Get
            Return Me._TransferFromID
        End Get
        Set
            If (Me._TransferFromID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._TransferFromID = value
                Me.SendPropertyChanged("TransferFromID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferToID", DbType:="Int")>  _
    Public Property TransferToID() As System.Nullable(Of Integer)
        Get
            Return Me._TransferToID
        End Get
        Set
            If (Me._TransferToID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._TransferToID = value
                Me.SendPropertyChanged("TransferToID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferredFromCertificateNumber", DbType:="VarChar(150)")>  _
    Public Property TransferredFromCertificateNumber() As String
        Get
            Return Me._TransferredFromCertificateNumber
        End Get
        Set
            If (String.Equals(Me._TransferredFromCertificateNumber, value) = false) Then
                Me.SendPropertyChanging
                Me._TransferredFromCertificateNumber = value
                Me.SendPropertyChanged("TransferredFromCertificateNumber")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferDate", DbType:="DateTime")>  _
    Public Property TransferDate() As System.Nullable(Of Date)
        Get
            Return Me._TransferDate
        End Get
        Set
            If (Me._TransferDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._TransferDate = value
                Me.SendPropertyChanged("TransferDate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferredFromBook", DbType:="VarChar(30)")>  _
    Public Property TransferredFromBook() As String
        Get
            Return Me._TransferredFromBook
        End Get
        Set
            If (String.Equals(Me._TransferredFromBook, value) = false) Then
                Me.SendPropertyChanging
                Me._TransferredFromBook = value
                Me.SendPropertyChanged("TransferredFromBook")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_TransferredFromPage", DbType:="VarChar(10)")>  _
    Public Property TransferredFromPage() As String
        Get
            Return Me._TransferredFromPage
        End Get
        Set
            If (String.Equals(Me._TransferredFromPage, value) = false) Then
                Me.SendPropertyChanging
                Me._TransferredFromPage = value
                Me.SendPropertyChanged("TransferredFromPage")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PT55")> _
    Partial Public Class PT55
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private _DocID As Integer

        Private _SeqNumber As String

        Private _ParcelNo As String

        Private _RN As String

        Private _ExemptionNo As String

        Private _Memo As String


        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_DocID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
        Public Property DocID() As Integer
            Get
                Return Me._DocID
            End Get
            Set(ByVal value As Integer)
                If ((Me._DocID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DocID = value
                    Me.SendPropertyChanged("DocID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_SeqNumber", DbType:="VarChar(10)")> _
        Public Property SeqNumber() As String
            Get
                Return Me._SeqNumber
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._SeqNumber, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._SeqNumber = value
                    Me.SendPropertyChanged("SeqNumber")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_ParcelNo", DbType:="VarChar(30)")> _
        Public Property ParcelNo() As String
            Get
                Return Me._ParcelNo
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._ParcelNo, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ParcelNo = value
                    Me.SendPropertyChanged("ParcelNo")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_RN", DbType:="VarChar(10)")> _
        Public Property RN() As String
            Get
                Return Me._RN
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._RN, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RN = value
                    Me.SendPropertyChanged("RN")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_ExemptionNo", DbType:="VarChar(20)")> _
        Public Property ExemptionNo() As String
            Get
                Return Me._ExemptionNo
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._ExemptionNo, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ExemptionNo = value
                    Me.SendPropertyChanged("ExemptionNo")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_Memo", DbType:="VarChar(4096)")> _
        Public Property Memo() As String
            Get
                Return Me._Memo
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Memo, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Memo = value
                    Me.SendPropertyChanged("Memo")
                End If
            End Set
        End Property

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PT55PartyNames")> _
    Partial Public Class PT55PartyName
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private _PartyID As Integer

        Private _LastName As String

        Private _FirstName As String

        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_PartyID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
        Public Property PartyID() As Integer
            Get
                Return Me._PartyID
            End Get
            Set(ByVal value As Integer)
                If ((Me._PartyID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._PartyID = value
                    Me.SendPropertyChanged("PartyID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_LastName", DbType:="VarChar(70)")> _
        Public Property LastName() As String
            Get
                Return Me._LastName
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._LastName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._LastName = value
                    Me.SendPropertyChanged("LastName")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute([Storage]:="_FirstName", DbType:="VarChar(70)")> _
        Public Property FirstName() As String
            Get
                Return Me._FirstName
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._FirstName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._FirstName = value
                    Me.SendPropertyChanged("FirstName")
                End If
            End Set
        End Property

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
