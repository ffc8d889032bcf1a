' Holds a bitmap stamp with current and default placement, rotation and size, and supports custom
' serialization. GetObjectData writes only the default location and rotation, under three keys.
' The protected constructor reads the same keys back. As a result, the image, the current location
' and rotation, and the default size are not carried through serialization.
Imports BrateNo.DocumentManagement.Capture

Namespace BrateNo
<Serializable()>
Public Class ImageStamp
    Implements IStamp
    Private _image As Drawing.Bitmap
    Public Property Image As Drawing.Bitmap
        Get
            Return _image
        End Get
        Set(value As System.Drawing.Bitmap)
            _image = value
        End Set
    End Property
    Public Property DefaultLocation As Drawing.Point Implements IStamp.DefaultLocation

    Public Property Location As Drawing.Point Implements IStamp.Location

    Public Sub New()
    End Sub
    Public Property DefaultRotation As Integer Implements IStamp.DefaultRotation

    Public Property Rotation As Integer Implements IStamp.Rotation

    Public Property DefaultWidth As Decimal

    Public Property DefaultHeight As Decimal

    ''' <summary>
    ''' DefaultLocation is rebuilt from separate X and Y integers because the point is stored as two
    ''' values. The key names must match GetObjectData exactly. A Nothing info leaves every property
    ''' at its default.
    ''' </summary>
    Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
        If Not info Is Nothing Then
            DefaultRotation = info.GetInt32("DefaultRotation")
            Dim x = info.GetInt32("DefaultX")
            Dim y = info.GetInt32("DefaultY")
            DefaultLocation = New Drawing.Point(x, y)
        End If
    End Sub

    Public Sub GetObjectData(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext) Implements Runtime.Serialization.ISerializable.GetObjectData
        info.AddValue("DefaultX", DefaultLocation.X)
        info.AddValue("DefaultY", DefaultLocation.Y)
        info.AddValue("DefaultRotation", DefaultRotation)
    End Sub

#Region "IStamp Implementation"

    Public Function GetPreview() As Windows.UIElement Implements IStamp.GetPreview
        Return Nothing
    End Function
#End Region
End Class
End Namespace
