Namespace BrateNo.Common.Core.Factories
''' <summary>
''' Outcome of an external request. A new instance is unsuccessful, with no message and an empty
''' error list.
''' </summary>
Public MustInherit Class AResult
#Region " Protected Members "
    '''<summary>
    ''' Represents whether the request was successful or not.
    ''' </summary>
    Protected IsSuccessful As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The list is created here so callers can add errors without a null check; the public setter
    ''' can still replace it.
    ''' </summary>
    Public Sub New()
        'Initialize the error message list
        ErrorMessages = New List(Of String)
    End Sub
#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Represents whether the request was successful or not.
    ''' </summary>
    Public Overridable Property Successful() As Boolean
        Get
            Return IsSuccessful
        End Get
        Set(ByVal value As Boolean)
            IsSuccessful = value
        End Set
    End Property

    ''' <summary>
    ''' A message explaining the result of the request.
    ''' </summary>
    Public Overridable Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property
    Private _Message As String

    Public Property XMLSent() As String
        Get
            Return _XMLSent
        End Get
        Set(ByVal value As String)
            _XMLSent = value
        End Set
    End Property
    Private _XMLSent As String

    ''' <summary>
    ''' A list of error messages if any exist.
    ''' </summary>
    Public Property ErrorMessages() As List(Of String)
        Get
            Return _ErrorMessages
        End Get
        Set(ByVal value As List(Of String))
            _ErrorMessages = value
        End Set
    End Property
    Private _ErrorMessages As List(Of String)
#End Region

End Class
End Namespace
