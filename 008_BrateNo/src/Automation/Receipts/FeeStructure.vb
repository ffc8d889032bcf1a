' Loads the fee structure that a department uses for an instrument, copying its fee items and the
' fee inputs that active item formulas reference into local FeeItem and FeeInput objects. All
' loaded items stay in the private list, but the Items property returns only the active ones.
' SetInput passes an input code and value to StructureSetInput handlers and stores nothing itself.
' GetObjectData and the serialization constructor write and read Active, ID, Items, Name and
' Inputs, and Clone copies the object through a serializer helper.
Imports System.Runtime.Serialization
Imports BrateNo.Automation.Receipts

Namespace BrateNo.Automation.Receipts
<Serializable()> Public Class FeeStructure
    Implements ICloneable, ISerializable

    ''' <summary>
    ''' Raised only by SetInput, so handlers receive each input code and value exactly as the caller
    ''' passed them.
    ''' </summary>
    Public Event StructureSetInput(ByVal inputCode As String, ByVal value As Object)

    Private _Id As Integer
    Private _Name As String
    Private _Active As Boolean
    ''' <summary>
    ''' Holds every loaded item, active or not; the Items getter does the filtering.
    ''' </summary>
    Private _Items As New List(Of FeeItem)
    Private _Inputs As New List(Of FeeInput)

    Public Property ID() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return _Active
        End Get
        Set(ByVal value As Boolean)
            _Active = value
        End Set
    End Property

    Public Property Items() As List(Of FeeItem)
        Get
            ' Builds a new list on each read, so adding to or removing from the result leaves
            ' _Items unchanged.
            Return (From i As FeeItem In _Items Where i.Active).ToList
        End Get
        Set(ByVal value As List(Of FeeItem))
            _Items = value
        End Set
    End Property

    Public Property Inputs() As List(Of FeeInput)
        Get
            Return Me._Inputs
        End Get
        Set(ByVal value As List(Of FeeInput))
            Me._Inputs = value
        End Set
    End Property


    Sub New()

    End Sub

    ''' <summary>
    ''' If no DeptInstrument row matches, or its FeeStructure is Nothing, the object keeps its
    ''' defaults: ID 0, Name Nothing, Active False and empty lists.
    ''' </summary>
    Sub New(ByVal instrumentID As Integer, ByVal departmentID As Integer)
        Using db As New ServerDataDC
            ' When several rows match both IDs, the first one's structure is used.
            Dim qstructure = (From di In db.DeptInstruments Where di.InstrumentID = instrumentID And di.DeptID = departmentID).Select(Function(d) d.FeeStructure)
            If qstructure.Any AndAlso qstructure.First IsNot Nothing Then
                With qstructure.First
                    _Active = .Active
                    _Id = .FeeStructureID
                    _Name = .Name
                    ' Pairs each fee input with this structure's active items whose formula
                    ' contains the input's code as a substring, for example code "AREA" in formula
                    ' "AREA*2". Inputs whose InternalType is Nothing, empty or "torrens_cert" are
                    ' kept, and any other InternalType excludes the input.
                    Dim qinputs = (From fin In db.FeeInputs From fi In CType(db.FeeItems, IEnumerable(Of BrateNo.FeeItem)) Where fi.FeeStructureID = _Id And fi.Formula.IndexOf(fin.Code) > -1 And fi.Active And If(fin.InternalType IsNot Nothing AndAlso Not fin.InternalType.Equals("torrens_cert"), fin.InternalType, "") = "")
                    For Each item In .FeeItems
                        Me._Items.Add(New FeeItem With {.AccountID = item.AccountID, .Active = item.Active, .FeeItemID = item.FeeItemID, .FeeStructureID = item.FeeStructureID, .Formula = item.Formula, .LabelCode = item.LabelCode, .Name = item.Name})
                    Next
                    ' Distinct ensures that an input referenced by several item formulas is added
                    ' only once.
                    For Each inp In qinputs.Select(Function(q) q.fin).Distinct.ToList()
                        Me._Inputs.Add(New FeeInput With {.Code = inp.Code, .FeeInputID = inp.FeeInputID, .InternalType = inp.InternalType, .MaxLength = inp.MaxLength, .Name = inp.Name, .SortOrder = inp.SortOrder, .Type = inp.Type})
                    Next
                End With
            End If
        End Using
    End Sub

    Public Sub SetInput(ByVal inputCode As String, ByVal value As Object)
        RaiseEvent StructureSetInput(inputCode, value)
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Utilities.Cloning.Serializer.Clone(Me)
    End Function
    ''' <summary>
    ''' Items is assigned through its setter, so the list that was written replaces _Items directly.
    ''' </summary>
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

        Active = info.GetBoolean("Active")
        ID = info.GetInt32("ID")
        Items = info.GetValue("Items", GetType(List(Of FeeItem)))
        Name = info.GetString("Name")
        ' Inputs is found by scanning the entries rather than by name lookup, so a stream without
        ' an "Inputs" entry still loads and keeps the empty list.
        For Each entry As SerializationEntry In info
            If entry.Name = "Inputs" Then
                Inputs = CType(entry.Value, List(Of FeeInput))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Inputs are written, so a copy made through serialization keeps its Inputs list. Items
    ''' goes through its getter, so only active items are written.
    ''' </summary>
    Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
        info.AddValue("Active", Active)
        info.AddValue("ID", ID)
        info.AddValue("Items", Items)
        info.AddValue("Name", Name)
        info.AddValue("Inputs", Inputs)
    End Sub

End Class
End Namespace
