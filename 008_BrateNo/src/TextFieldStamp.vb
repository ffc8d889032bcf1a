' Describes a text stamp through the IStamp contract: a location and rotation, each paired with a
' default, plus a list of tag entries. Each tag entry holds a tag key, a caption and a value.
Namespace BrateNo
Public Class TextFieldStamp
    Implements IStamp
    Private _tags As New List(Of TextStampTag)

    ''' <summary>
    ''' Returns the one list created with the stamp, so callers add or remove tags in that list
    ''' rather than replacing it.
    ''' </summary>
    Public ReadOnly Property Tags As List(Of TextStampTag)
        Get
            Return _tags
        End Get
    End Property

    Public Property DefaultLocation As System.Drawing.Point Implements IStamp.DefaultLocation
    Public Property Location As System.Drawing.Point Implements IStamp.Location
    Public Property DefaultRotation As Integer Implements IStamp.DefaultRotation
    Public Property Rotation As Integer Implements IStamp.Rotation

    Public Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData

    End Sub

    Public Function GetPreview() As System.Windows.UIElement Implements IStamp.GetPreview

    End Function
End Class

Public Class TextStampTag
    Public Property Tag As String
    Public Property Caption As String
    Public Property Value As String
End Class
End Namespace
