' Data-binding classes that hold fee inputs, fee items and instruments. FeeInputBinding notifies
' listeners when Value changes. FeeItemBinding treats items with the same ID as equal.
' InstrumentBinding supplies a FeeStructure built from its instrument and department IDs, either
' in the constructor or on first read. InstrumentSetBinding groups instruments in a list.
Imports System.ComponentModel
Imports BrateNo.Automation.Receipts

Namespace BrateNo
Public Class FeeInputBinding
    Implements INotifyPropertyChanged

    Public Property ID As Integer

    Public Property Name As String

    Public Property Code As String

    Private _value As Object
    ''' <summary>
    ''' Only Value raises PropertyChanged, on every assignment including an unchanged one; the other
    ''' properties notify no listener.
    ''' </summary>
    Public Property Value As Object
        Get
            Return _value
        End Get
        Set(value As Object)
            _value = value
            NotifyPropertyChanged("Value")
        End Set
    End Property

    Public Property Type As String

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

End Class

Public Class FeeItemBinding
    Public Property ID As Integer
    Public Property Name As String
    Public Property Total As Decimal

    ''' <summary>
    ''' Items are equal when their IDs match, whatever their Name or Total, so list lookups such as
    ''' Contains or IndexOf find items by ID.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim result As Boolean = False
        Dim otherObj As FeeItemBinding
        If obj IsNot Nothing AndAlso TypeOf (obj) Is FeeItemBinding Then
            otherObj = DirectCast(obj, FeeItemBinding)
            If otherObj.ID = Me.ID Then result = True
        End If
        Return result
    End Function
End Class

Public Class InstrumentBinding
    Public Property InstrumentID As Integer
    Public Property Name As String
    Public Property DepartmentID As Integer
    Private _feeStructure As Automation.Receipts.FeeStructure
    Public ReadOnly Property FeeStructure As Automation.Receipts.FeeStructure
        Get
            ' Built on first read from the current InstrumentID and DepartmentID, so set both
            ' before the first read; later changes to them don't rebuild it.
            If _feeStructure Is Nothing Then _feeStructure = New Automation.Receipts.FeeStructure(Me.InstrumentID, Me.DepartmentID)
            Return _feeStructure
        End Get
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds the FeeStructure right away, so the getter never rebuilds it.
    ''' </summary>
    Public Sub New(ByVal instID As Integer, ByVal DepartmentID As Integer)
        Me.InstrumentID = instID
        _feeStructure = New Automation.Receipts.FeeStructure(Me.InstrumentID, DepartmentID)
    End Sub
End Class

Public Class InstrumentSetBinding
    ''' <summary>
    ''' Initialized inline, so Instruments starts as an empty list rather than Nothing.
    ''' </summary>
    Public Property Instruments As New List(Of InstrumentBinding)
End Class
End Namespace
