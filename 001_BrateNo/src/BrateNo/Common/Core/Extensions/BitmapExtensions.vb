Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace BrateNo.Common.Core.Extensions

''' <summary>
''' Conversions of page images: to black and white, and to TIFF bytes.
''' </summary>
Public Module BitmapExtensions

	''' <summary>
	''' A 1 bit per pixel copy of the image: a pixel is black where its brightness is below half.
	''' </summary>
	<System.Runtime.CompilerServices.Extension()>
	Public Function ToBitonal(source As Bitmap) As Bitmap
		Dim result As New Bitmap(source.Width, source.Height, PixelFormat.Format1bppIndexed)
		result.SetResolution(source.HorizontalResolution, source.VerticalResolution)
		Dim data = result.LockBits(New Rectangle(0, 0, result.Width, result.Height), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
		Dim bytes(data.Stride * data.Height - 1) As Byte
		For y = 0 To source.Height - 1
			For x = 0 To source.Width - 1
				If source.GetPixel(x, y).GetBrightness() >= 0.5F Then
					bytes(y * data.Stride + (x >> 3)) = bytes(y * data.Stride + (x >> 3)) Or CByte(&H80 >> (x And 7))
				End If
			Next
		Next
		Runtime.InteropServices.Marshal.Copy(bytes, 0, data.Scan0, bytes.Length)
		result.UnlockBits(data)
		Return result
	End Function

	''' <summary>
	''' The image as a TIFF in a memory stream, at its start.
	''' </summary>
	<System.Runtime.CompilerServices.Extension()>
	Public Function ToMemoryStream(source As Bitmap) As MemoryStream
		Dim stream As New MemoryStream()
		source.Save(stream, ImageFormat.Tiff)
		stream.Position = 0
		Return stream
	End Function

End Module

End Namespace
