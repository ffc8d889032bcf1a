' Maps one row of dbo.UserPrints to a LINQ to SQL entity recording a user key, a document key, a
' page number, a timestamp and a workstation name, with references to the matching User and
' Document. Each setter raises PropertyChanging before and PropertyChanged after a real change so
' a DataContext can track it. Both foreign keys follow the same rule. Assigning User or Document
' copies that entity's key into UserID or DocID and moves this row between the parents' UserPrints
' collections. Writing a key directly throws once its reference has been loaded or assigned.
Imports System.Data.Linq.Mapping

Namespace BrateNo
<Table(Name:="dbo.UserPrints")> _
Public Class UserPrint
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared args object serves every PropertyChanging event, since that event names no
    ''' property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _UserPrintID As Integer
    
    Private _UserID As Integer
    
    Private _DocID As Integer
    
    Private _Page As Integer
    
    Private _DateStamp As Date
    
    Private _WorkStation As String
    
    ''' <summary>
    ''' Both references start unloaded; reading or assigning either one locks the matching key
    ''' column against direct writes.
    ''' </summary>
    Private _User As System.Data.Linq.EntityRef(Of User)
    
    Private _Document As System.Data.Linq.EntityRef(Of Document)
    
    Public Sub New()
        MyBase.New
        Me._User = New System.Data.Linq.EntityRef(Of User)()
        Me._Document = New System.Data.Linq.EntityRef(Of Document)()
    End Sub
    
    ''' <summary>
    ''' Identity key filled by the database and copied back after insert; a new row holds 0 until
    ''' then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserPrintID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property UserPrintID() As Integer
        Get
            Return Me._UserPrintID
        End Get
        Set
            If ((Me._UserPrintID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UserPrintID = value
                Me.SendPropertyChanged("UserPrintID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int NOT NULL")>  _
    Public Property UserID() As Integer
        Get
            Return Me._UserID
        End Get
        Set
            If ((Me._UserID = value)  _
                        = false) Then
                ' Once User is loaded or assigned, a direct write would let UserID and User
                ' disagree, so it throws ForeignKeyReferenceAlreadyHasValueException and the user
                ' must be changed through User.
                If Me._User.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._UserID = value
                Me.SendPropertyChanged("UserID")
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
                ' Same guard as UserID: after Document is loaded or assigned, DocID can only move
                ' together with it.
                If Me._Document.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="Int NOT NULL")>  _
    Public Property Page() As Integer
        Get
            Return Me._Page
        End Get
        Set
            ' No range check here: a page number of 0 or a negative one is stored as given.
            If ((Me._Page = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Page = value
                Me.SendPropertyChanged("Page")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateStamp", DbType:="DateTime NOT NULL")>  _
    Public Property DateStamp() As Date
        Get
            Return Me._DateStamp
        End Get
        Set
            ' Date equality compares ticks and ignores Kind, so a value differing only in Kind
            ' raises no events and is not stored.
            If ((Me._DateStamp = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateStamp = value
                Me.SendPropertyChanged("DateStamp")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkStation", DbType:="VarChar(75) NOT NULL", CanBeNull:=false)>  _
    Public Property WorkStation() As String
        Get
            Return Me._WorkStation
        End Get
        Set
            ' Ordinal, Nothing-safe comparison; the column is NOT NULL and limited to 75
            ' characters, but the setter checks neither.
            If (String.Equals(Me._WorkStation, value) = false) Then
                Me.SendPropertyChanging
                Me._WorkStation = value
                Me.SendPropertyChanged("WorkStation")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="User_UserPrint", Storage:="_User", ThisKey:="UserID", OtherKey:="UserID", IsForeignKey:=true)>  _
    Public Property User() As User
        Get
            Return Me._User.Entity
        End Get
        Set
            Dim previousValue As User = Me._User.Entity
            ' Also runs when the reference is unloaded, so assigning even the current value marks
            ' it as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._User.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' The reference is emptied before the old user's collection drops this row, so
                    ' a back-assignment from that removal finds Nothing already in place.
                    Me._User.Entity = Nothing
                    previousValue.UserPrints.Remove(Me)
                End If
                Me._User.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.UserPrints.Add(Me)
                    ' The key is copied at assignment time; a later change to the user's UserID is
                    ' not carried here by this setter.
                    Me._UserID = value.UserID
                Else
                    ' UserID is a non-nullable Integer, so clearing User sets it to 0.
                    Me._UserID = Nothing
                End If
                Me.SendPropertyChanged("User")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_UserPrint", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
    Public Property Document() As Document
        Get
            Return Me._Document.Entity
        End Get
        Set
            Dim previousValue As Document = Me._Document.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' Same order as User: empty the reference first, then remove this row from the
                    ' old document's collection.
                    Me._Document.Entity = Nothing
                    previousValue.UserPrints.Remove(Me)
                End If
                Me._Document.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.UserPrints.Add(Me)
                    Me._DocID = value.DocID
                Else
                    ' Nothing stores 0 in the Integer key, so a row with no document has DocID 0.
                    Me._DocID = Nothing
                End If
                Me.SendPropertyChanged("Document")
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
            ' Each call builds new args carrying the property's name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
