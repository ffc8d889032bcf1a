' Defines the common shape of a result: a success flag backed by a protected field that subclasses
' may set directly, plus a message, the sent XML and an error list.
Namespace AlbeTec.Core.Factories

Public MustInherit Class AResult

	Protected IsSuccessful As Boolean = False

    Public Overridable Property Successful() As Boolean
        Get
            Return IsSuccessful
        End Get
        Set(ByVal value As Boolean)
            IsSuccessful = value
        End Set
    End Property

    Public Overridable Property Message() As String

    Public Property XMLSent() As String

	Public Property ErrorMessages As List(Of String)

End Class 'AResult

End Namespace
