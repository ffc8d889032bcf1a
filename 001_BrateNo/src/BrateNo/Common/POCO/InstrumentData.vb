' Holds an instrument's numeric id, two document-label strings and a label flag, each exposed
' through a read-write property over its own private field with no validation or conversion.
Namespace BrateNo.Common.POCO
Public Class InstrumentData
    Private _id As Integer
    Private _doclabel As String
    Private _docLabel2 As String
    Private _hasLabelDefined As Boolean

    Property Id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property



    Property DocLabelPrimaryLocation As String
        Get
            Return _doclabel
        End Get
        Set(ByVal value As String)
            _doclabel = value
        End Set
    End Property

    Property DocLabelSecondaryLocation As String
        Get
            Return _docLabel2
        End Get
        Set(ByVal value As String)
            _docLabel2 = value
        End Set
    End Property


    ''' <summary>
    ''' Stored independently of the two label strings: setting either label leaves this flag
    ''' unchanged, and it starts False.
    ''' </summary>
    Public Property HasLabelDefined As Boolean
        Get
            Return _hasLabelDefined
        End Get
        Set(ByVal value As Boolean)
            _hasLabelDefined = value
        End Set
    End Property
End Class

End Namespace
