' Builds a compact one-line legal description from a Legal object. It joins city, subdivision,
' block and lot, then township, range and section in the order SectionFirst picks, then cnc. Blank
' parts are skipped, so no doubled spaces appear. A Nothing value gives an empty string.
Imports System.Globalization
Imports System.Windows.Data

Namespace BrateNo
Public Class CompactLegalConverter
    Implements IValueConverter
    Public Property SectionFirst As Boolean = False

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        Dim output As String = String.Empty

        ' CType throws InvalidCastException when value is not a Legal.
        Dim obj As Legal = CType(value, Legal)
        If obj Is Nothing Then Return output
        If obj.City IsNot Nothing Then AddChunk(obj.City.CityName, output)
        If obj.Subdivision IsNot Nothing Then AddChunk(obj.Subdivision.SubdivisionName, output)
        AddChunk(obj.Block, output, "Block ")
        AddChunk(obj.Lot, output, "Lot ")
        ' Section "5", township "2N" and range "3W" give "S5 2N 3W" when SectionFirst is True, and
        ' "2N 3W S5" otherwise.
        If SectionFirst Then
            AddChunk(obj.Sec, output, "S")
            AddChunk(obj.Twp, output)
            AddChunk(obj.Rge, output)
        Else
            AddChunk(obj.Twp, output)
            AddChunk(obj.Rge, output)
            AddChunk(obj.Sec, output, "S")
        End If

        AddChunk(obj.cnc, output)

        Return output
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function

    ''' <summary>
    ''' Skips null or whitespace-only chunks and adds a separating space only after existing text.
    ''' </summary>
    Private Sub AddChunk(chunk As String, ByRef container As String, Optional prefix As String = "")
        If Not String.IsNullOrEmpty(chunk) AndAlso chunk.Trim.Length > 0 Then
            If container <> "" Then container &= " "

            container &= prefix & chunk
        End If
    End Sub
End Class
End Namespace
