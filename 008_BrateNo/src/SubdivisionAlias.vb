' Maps one row of dbo.SubdivisionAliases, an alias text tied to one Subdivision, to a LINQ to SQL
' entity object. Scalar setters raise PropertyChanging before and PropertyChanged after a write,
' and only when the value really changes. The alias is the many side of its link: the Subdivision
' setter moves it between subdivisions' SubdivisionAlias collections and copies the parent's key
' into SubdivisionID.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel


Namespace BrateNo

<Table(Name:="dbo.SubdivisionAliases")>  _
Public Class SubdivisionAlias
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _AliasID As Integer

    Private _SubdivisionID As Integer

    Private _AliasText As String

    Private _Subdivision As EntityRef(Of Subdivision)

    Public Sub New()
        MyBase.New

        ' EntityRef is a structure, so assigning Nothing gives its empty default, where
        ' HasLoadedOrAssignedValue stays false until the reference is loaded or set.
        Me._Subdivision = Nothing

    End Sub

    ''' <summary>
    ''' Filled in by the database on insert and read back by AutoSync; a new alias holds 0 until
    ''' saved.
    ''' </summary>
    <Column(Storage:="_AliasID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property AliasID As Integer
        Get
            Return Me._AliasID
        End Get
        Set

            If ((Me._AliasID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._AliasID = value
                Me.SendPropertyChanged("AliasID")
            End If

        End Set

    End Property


    <Column(Storage:="_SubdivisionID", DbType:="Int NOT NULL")> _
    Public Property SubdivisionID As Integer
        Get
            Return Me._SubdivisionID
        End Get
        Set

            If ((Me._SubdivisionID = value) _
                        = false) Then

                ' After the Subdivision reference is loaded or set, the alias moves only by
                ' assigning Subdivision; a raw key change throws rather than let key and reference
                ' disagree.
                If Me._Subdivision.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging
                Me._SubdivisionID = value
                Me.SendPropertyChanged("SubdivisionID")
            End If

        End Set

    End Property


    <Column(Storage:="_AliasText", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)> _
    Public Property AliasText As String
        Get
            Return Me._AliasText
        End Get
        Set

            If (String.Equals(Me._AliasText, value) = false) Then
                Me.SendPropertyChanging
                Me._AliasText = value
                Me.SendPropertyChanged("AliasText")
            End If

        End Set

    End Property


    <Association(Name:="Subdivision_SubdivisionAlias", Storage:="_Subdivision", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID", IsForeignKey:=true)> _
    Public Property Subdivision As Subdivision
        Get
            Return Me._Subdivision.Entity
        End Get
        Set

            Dim previousValue As Subdivision = Me._Subdivision.Entity

            ' Example: when a newly created alias gets its first subdivision, the reference has
            ' not yet been set, so the assignment proceeds and the alias joins that subdivision's
            ' collection.
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Subdivision.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then

                    ' Clearing the old reference before the Remove, and setting the new one before
                    ' the Add, means a parent-side callback that writes this property back finds
                    ' it already holds the right value.
                    Me._Subdivision.Entity = Nothing
                    previousValue.SubdivisionAlias.Remove(Me)
                End If

                Me._Subdivision.Entity = value

                If ((value Is Nothing) _
                            = false) Then

                    value.SubdivisionAlias.Add(Me)
                    Me._SubdivisionID = value.SubdivisionID

                Else

                    ' With no parent the key becomes 0, the Integer default, not a database null.
                    Me._SubdivisionID = Nothing
                End If

                Me.SendPropertyChanged("Subdivision")
            End If

        End Set

    End Property


    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanging()


        If ((Me.PropertyChangingEvent Is Nothing) _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As string)


        If ((Me.PropertyChangedEvent Is Nothing) _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If


    End Sub

End Class


End Namespace
