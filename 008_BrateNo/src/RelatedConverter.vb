' Formats a RelatedDetails object into one line of document number, instrument, book and page.
' Blank parts are skipped and the rest are joined by single spaces. Nothing yields an empty
' string, and ConvertBack returns Nothing.
Imports System.Globalization
Imports System.Windows.Data

Namespace BrateNo
Public Class RelatedConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        Dim returned As String = String.Empty

        If value IsNot Nothing Then
            ' CType throws InvalidCastException when value is not a RelatedDetails.
            Dim obj As RelatedDetails = CType(value, RelatedDetails)

            AddChunk(obj.DocNumber, returned)
            AddChunk(obj.Instrument, returned)
            AddChunk(obj.Book, returned, "Book: ")
            ' Page "0" means no page. Document "123", instrument "DEED", book "45" and page "0"
            ' give "123 DEED Book: 45".
            If obj.Page <> "0" Then AddChunk(obj.Page, returned, "Page: ")
        End If

        Return returned
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a non-blank chunk with its prefix, putting a space before it only when text already
    ''' exists.
    ''' </summary>
    Private Sub AddChunk(chunk As String, ByRef container As String, Optional prefix As String = "")
        If Not String.IsNullOrEmpty(chunk) AndAlso chunk.Trim.Length > 0 Then
            If container <> "" Then container &= " "

            container &= prefix & chunk
        End If
    End Sub
End Class
End Namespace
