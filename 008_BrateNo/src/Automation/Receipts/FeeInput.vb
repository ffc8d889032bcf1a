' Serializable fee input whose typed setters raise PropertyChanged and whose Value getter converts
' the raw stored object according to the Type code. NonTypedValue reads and writes that same raw
' object with no conversion and no notification. Serialization writes Value in its converted form
' and reads it back as a string, which the getter converts again. ValueSet is not serialized, so
' it is False after a round trip.
Namespace BrateNo.Automation.Receipts
<Serializable()> _
Public Class FeeInput
    Implements System.ComponentModel.INotifyPropertyChanged, Runtime.Serialization.ISerializable

    Private _FeeInputID As Integer
    Private _Name As String
    Private _Code As String
    Private _Type As String
    Private _InternalType As String
    Private _SortOrder As Integer?
    Private _MaxLength As Integer?
    ''' <summary>
    ''' Raw value shared by Value and NonTypedValue; conversion happens only when Value is read.
    ''' </summary>
    Private _Value As Object
    Private _valueSet As Boolean

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Public Property FeeInputID As Integer
        Get
            Return _FeeInputID
        End Get
        Set(value As Integer)
            _FeeInputID = value
            NotifyPropertyChanged("FeeInputID")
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

    Public Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
            NotifyPropertyChanged("Code")
        End Set
    End Property

    Public Property Type As String
        Get
            Return _Type
        End Get
        Set(value As String)
            _Type = value
            NotifyPropertyChanged("Type")
        End Set
    End Property

    Public Property InternalType As String
        Get
            Return _InternalType
        End Get
        Set(value As String)
            _InternalType = value
            NotifyPropertyChanged("InternalType")
        End Set
    End Property

    Public Property SortOrder As Integer?
        Get
            Return _SortOrder
        End Get
        Set(value As Integer?)
            _SortOrder = value
            NotifyPropertyChanged("SortOrder")
        End Set
    End Property

    Public Property MaxLength As Integer?
        Get
            ' The getter passes the stored value through Val, which returns a Double that is
            ' converted back to Integer? on return.
            Return Val(_MaxLength)
        End Get
        Set(value As Integer?)
            _MaxLength = value
            NotifyPropertyChanged("MaxLength")
        End Set
    End Property

    Public Property Value As Object
        Get
            ' Type codes are i for integer, n for decimal, tm for time, d for date and b for
            ' boolean; any other code, including Nothing, returns text.
            Select Case _Type
                Case "i"
                    Dim tval As Integer
                    If Not Integer.TryParse(CStr(_Value), tval) Then
                        ' Unparsable integers fall back to Val plus truncation: "12.7" gives 12,
                        ' "42abc" gives 42 and "abc" gives 0.
                        tval = Fix(Val(_Value))
                    End If
                    Return tval
                Case "n"
                    Dim tdec As Decimal
                    If Not Decimal.TryParse(CStr(_Value), tdec) Then
                        ' Unparsable decimals become 0 instead of raising.
                        tdec = 0D
                    End If
                    Return tdec
                Case "tm"
                    ' Time formatting is left entirely to AutoFormatTime.
                    Return AutoFormatTime(_Value, False)
                Case "d"
                    Dim tdate As New Date
                    ' Assigns the raw value directly, so it must convert to Date, and Nothing
                    ' gives the default Date value.
                    tdate = _Value
                    Return tdate
                Case "b"
                    Dim tbool As Boolean
                    If Not Boolean.TryParse(CStr(_Value), tbool) Then
                        ' Only text that Boolean.TryParse accepts, such as True or false, counts;
                        ' "1" or "yes" gives False.
                        tbool = False
                    End If
                    Return tbool
                Case Else
                    ' Concatenating with an empty string turns Nothing into an empty string.
                    Return (_Value & "").ToString
            End Select

        End Get
        Set(value As Object)
            ' Stores whatever it is given; no conversion or validation happens until the getter
            ' runs.
            _Value = value
            NotifyPropertyChanged("Value")
        End Set
    End Property

    ''' <summary>
    ''' Raw access that bypasses conversion; setting it raises no PropertyChanged, so bound views
    ''' are not told of the change.
    ''' </summary>
    Public Property NonTypedValue As Object
        Get
            Return _Value
        End Get
        Set(value As Object)
            _Value = value
        End Set
    End Property

    Public Property ValueSet As Boolean
        Get
            Return _valueSet
        End Get
        Set(value As Boolean)
            _valueSet = value
            NotifyPropertyChanged("ValueSet")
        End Set
    End Property

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Deserialization constructor that assigns through the public setters. The nullable fields are
    ''' read as Object so a stored Nothing stays Nothing, and Value always comes back as a string.
    ''' </summary>
    Public Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)

        Me.FeeInputID = info.GetInt32("FeeInputID")
        Me.Name = info.GetString("Name")
        Me.Code = info.GetString("Code")
        Me.Type = info.GetString("Type")
        Me.InternalType = info.GetString("InternalType")
        Me.SortOrder = CType(info.GetValue("SortOrder", GetType(Object)), Integer?)
        Me.MaxLength = CType(info.GetValue("MaxLength", GetType(Object)), Integer?)
        Me.Value = info.GetString("Value")
    End Sub

    ''' <summary>
    ''' Writes the converted Value, so for the d code the raw object must convert to Date or
    ''' serialization fails.
    ''' </summary>
    Public Sub GetObjectData(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext) Implements Runtime.Serialization.ISerializable.GetObjectData
        info.AddValue("FeeInputID", Me.FeeInputID)
        info.AddValue("Name", Me.Name)
        info.AddValue("Code", Me.Code)
        info.AddValue("Type", Me.Type)
        info.AddValue("InternalType", Me.InternalType)
        info.AddValue("SortOrder", Me.SortOrder)
        info.AddValue("MaxLength", Me.MaxLength)
        info.AddValue("Value", Me.Value)
    End Sub
End Class
End Namespace
