' Stamp contract that inherits ISerializable, so implementers must provide GetObjectData.
' GetPreview returns a WPF UIElement, while positions use System.Drawing.Point. Default location
' and rotation are kept apart from the current ones.
Imports System.Windows
Imports System.Drawing
Imports BrateNo.Enums
Imports System.Runtime.Serialization

Namespace BrateNo

Public Interface IStamp
  Inherits ISerializable
  Function GetPreview() As UIElement
  Property DefaultLocation As System.Drawing.Point
  Property DefaultRotation As Integer
  Property Location As System.Drawing.Point
  Property Rotation As Integer
End Interface
End Namespace
