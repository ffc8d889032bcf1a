' Maps one row of dbo.AutoIndexPromptTypes to a LINQ to SQL entity holding prompt, dialog, title
' and alert-control strings. The entity owns the collection of AutoIndexPrompt rows that share its
' PromptTypeID. Scalar setters raise PropertyChanging and PropertyChanged around each real change
' for the DataContext's change tracking. The collection is an EntitySet whose attach and detach
' callbacks set or clear each prompt's AutoIndexPromptType. Adding or removing a prompt here
' therefore also updates that prompt's reference and its PromptTypeID.
Imports System.Data.Linq.Mapping

Namespace BrateNo
<Table(Name:="dbo.AutoIndexPromptTypes")> _
Public Class AutoIndexPromptType
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _PromptTypeID As Integer
    
    Private _Prompt As String
    
    Private _Dialogue As String
    
    Private _Title As String
    
    Private _AlertControl As String
    
    Private _AutoIndexPrompts As System.Data.Linq.EntitySet(Of AutoIndexPrompt)
    
    Public Sub New()
        MyBase.New
        ' The callbacks are passed at construction, so every add to or remove from the set,
        ' including those made by Assign, is mirrored onto the prompt.
        Me._AutoIndexPrompts = New System.Data.Linq.EntitySet(Of AutoIndexPrompt)(AddressOf Me.attach_AutoIndexPrompts, AddressOf Me.detach_AutoIndexPrompts)
    End Sub
    
    ''' <summary>
    ''' Database-generated key, read back after insert. Until then a new type holds 0, and prompts
    ''' assigned to it copy that 0 into their PromptTypeID at assignment time.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property PromptTypeID() As Integer
        Get
            Return Me._PromptTypeID
        End Get
        Set
            ' Equal values return without events, so no change is recorded.
            If ((Me._PromptTypeID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PromptTypeID = value
                Me.SendPropertyChanged("PromptTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Prompt", DbType:="VarChar(255)")>  _
    Public Property Prompt() As String
        Get
            Return Me._Prompt
        End Get
        Set
            ' Shared String.Equals accepts Nothing and compares ordinally, so a case-only edit is
            ' a change.
            If (String.Equals(Me._Prompt, value) = false) Then
                Me.SendPropertyChanging
                Me._Prompt = value
                Me.SendPropertyChanged("Prompt")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Dialogue", DbType:="VarChar(75)")>  _
    Public Property DialogForm() As String
        Get
            Return Me._Dialogue
        End Get
        Set
            If (String.Equals(Me._Dialogue, value) = false) Then
                Me.SendPropertyChanging
                Me._Dialogue = value
                Me.SendPropertyChanged("DialogForm")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="VarChar(75)")>  _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set
            If (String.Equals(Me._Title, value) = false) Then
                Me.SendPropertyChanging
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AlertControl", DbType:="VarChar(75)")>  _
    Public Property AlertControl() As String
        Get
            Return Me._AlertControl
        End Get
        Set
            If (String.Equals(Me._AlertControl, value) = false) Then
                Me.SendPropertyChanging
                Me._AlertControl = value
                Me.SendPropertyChanged("AlertControl")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexPromptType_AutoIndexPrompt", Storage:="_AutoIndexPrompts", ThisKey:="PromptTypeID", OtherKey:="PromptTypeID")>  _
    Public Property AutoIndexPrompts() As System.Data.Linq.EntitySet(Of AutoIndexPrompt)
        Get
            Return Me._AutoIndexPrompts
        End Get
        Set
            ' Assign replaces the contents of the existing set rather than swapping in the given
            ' object, so the attach and detach callbacks stay wired.
            Me._AutoIndexPrompts.Assign(value)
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
    
    ''' <summary>
    ''' Called when a prompt enters the set. Raising PropertyChanging first tells the tracker this
    ''' type is changing even though none of its columns do; the prompt's setter then copies this
    ''' PromptTypeID into the prompt.
    ''' </summary>
    Private Sub attach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
        Me.SendPropertyChanging
        entity.AutoIndexPromptType = Me
    End Sub
    
    ''' <summary>
    ''' Called when a prompt leaves the set; clearing the prompt's reference sets its PromptTypeID
    ''' to 0, since that key is a non-nullable Integer.
    ''' </summary>
    Private Sub detach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
        Me.SendPropertyChanging
        entity.AutoIndexPromptType = Nothing
    End Sub
End Class
End Namespace
