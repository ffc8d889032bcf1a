' Holds a string pair whose name is fixed when the object is created, while its value can still be
' replaced afterwards.
Namespace BrateNo
    Public Class NameValuePair

        'used for transferring values from one form to another with display name and storage values

#Region "Class Members"

        Private mName As String
        Private mValue As String

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Neither argument is validated, so either may be Nothing and is stored exactly as given.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal Value As String)
            mName = Name
            mValue = Value
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public Property Value() As String
            Get
                Return mValue
            End Get
            Set(value As String)
                mValue = value
            End Set
        End Property


#End Region

    End Class
End Namespace
