' Serializable fee line that carries account, structure, formula, label code, name and total, and
' raises PropertyChanged with the property's name from every setter. Its ISerializable pair writes
' and reads the same eight keys, so adding a field means updating GetObjectData and the
' serialization constructor together.
Namespace BrateNo.Automation.Receipts
<Serializable()> _
Public Class FeeItem
    Implements Runtime.Serialization.ISerializable, System.ComponentModel.INotifyPropertyChanged

    Private _AccountID As Integer
    Private _Active As Boolean
    Private _FeeItemID As Integer
    Private _FeeStructureID As Integer
    Private _Formula As String
    Private _LabelCode As String
    Private _Name As String
    ''' <summary>
    ''' Held and serialized as Decimal, so the amount is restored exactly with no floating-point
    ''' rounding.
    ''' </summary>
    Private _Total As Decimal


    Public Property AccountID As Integer
        Get
            Return _AccountID
        End Get
        Set(value As Integer)
            _AccountID = value
            NotifyPropertyChanged("AccountID")
        End Set
    End Property

    Public Property Active As Boolean
        Get
            Return _Active
        End Get
        Set(value As Boolean)
            _Active = value
            NotifyPropertyChanged("Active")
        End Set
    End Property

    Public Property FeeItemID As Integer
        Get
            Return _FeeItemID
        End Get
        Set(value As Integer)
            _FeeItemID = value
            NotifyPropertyChanged("FeeItemID")
        End Set
    End Property

    Public Property FeeStructureID As Integer
        Get
            Return _FeeStructureID
        End Get
        Set(value As Integer)
            _FeeStructureID = value
            NotifyPropertyChanged("FeeStructureID")
        End Set
    End Property

    Public Property Formula As String
        Get
            Return _Formula
        End Get
        Set(value As String)
            _Formula = value
            NotifyPropertyChanged("Formula")
        End Set
    End Property

    Public Property LabelCode As String
        Get
            Return _LabelCode
        End Get
        Set(value As String)
            _LabelCode = value
            NotifyPropertyChanged("LabelCode")
        End Set
    End Property

    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
            NotifyPropertyChanged("Name")
        End Set
    End Property

    Public Property Total As Decimal
        Get
            Return _Total
        End Get
        Set(ByVal value As Decimal)
            _Total = value
            NotifyPropertyChanged("Total")
        End Set
    End Property

    ''' <summary>
    ''' Raised by every setter, even when the new value equals the old one.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The name passed must match the property name exactly, or binding listeners refresh the wrong
    ''' field or none.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Leaves every field at its default: zero ids, False, Nothing strings and a zero total.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Reads the keys GetObjectData wrote, and a missing key raises SerializationException.
    ''' Assigning through the setters raises PropertyChanged, but no handler can be attached yet
    ''' while the object is still being constructed.
    ''' </summary>
    Public Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
        Me.AccountID = info.GetInt32("AccountID")
        Me.Active = info.GetBoolean("Active")
        Me.FeeItemID = info.GetInt32("FeeItemID")
        Me.FeeStructureID = info.GetInt32("FeeStructureID")
        Me.Formula = info.GetString("Formula")
        Me.LabelCode = info.GetString("LabelCode")
        Me.Name = info.GetString("Name")
        Me.Total = info.GetDecimal("Total")
    End Sub

    ''' <summary>
    ''' Writes each property under its own name; Nothing strings are stored as Nothing and come back
    ''' as Nothing from GetString.
    ''' </summary>
    Public Sub GetObjectData(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext) Implements Runtime.Serialization.ISerializable.GetObjectData
        info.AddValue("AccountID", Me.AccountID)
        info.AddValue("Active", Me.Active)
        info.AddValue("FeeItemID", Me.FeeItemID)
        info.AddValue("FeeStructureID", Me.FeeStructureID)
        info.AddValue("Formula", Me.Formula)
        info.AddValue("LabelCode", Me.LabelCode)
        info.AddValue("Name", Me.Name)
        info.AddValue("Total", Me.Total)
    End Sub

End Class
End Namespace
