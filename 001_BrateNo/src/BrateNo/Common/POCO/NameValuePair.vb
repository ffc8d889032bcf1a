' Holds a string name fixed at construction, paired with a string value that callers may change
' afterwards.
Namespace BrateNo.Common.POCO
  Public Class NameValuePair
    Dim mName As String
    Dim mValue As String
    Sub New(ByVal Name As String, ByVal Value As String)
      mName = Name
      mValue = Value
    End Sub
    Public ReadOnly Property Name() As String
      Get
        ' Assigning to the property's own name sets the Get's return value.
        Name = mName
      End Get
    End Property

    Public Property Value() As String
      Get
        Value = mValue
      End Get
      Set(ByVal value As String)
        mValue = value
      End Set
    End Property
  End Class


End Namespace
