' Describes an instrument by id, name and a primary flag, each kept in its own backing field
' behind a plain get/set property.
Namespace BrateNo
Public Class xInstrument

    Private mID As Integer
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Private mName As String
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    ''' <summary>
    ''' Until set, Primary is False, ID is 0 and Name is Nothing.
    ''' </summary>
    Private mPrimary As Boolean
    Public Property Primary() As Boolean
        Get
            Return mPrimary
        End Get
        Set(ByVal value As Boolean)
            mPrimary = value
        End Set
    End Property

End Class
End Namespace
