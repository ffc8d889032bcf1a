' Formats any bound object that has Book, Page and, when ShowVolCert is set, VolCert properties
' into one labeled display line. The properties are found by name through reflection, so any type
' works, and a property it lacks adds nothing. Each non-blank value goes through AddChunk.
' ConvertBack returns Nothing, so only the source-to-target direction produces anything.
Imports System.Globalization
Imports System.Windows.Data
Imports System.Reflection

Namespace BrateNo

Public Class BookPageConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        If value Is Nothing Then Return ""

        Dim sOutput As String = String.Empty

        Dim objRes = value
        Dim sBook As String = String.Empty
        Dim sPage As String = String.Empty
        Dim sVolCert As String = String.Empty

        ' If the type has no Book property, sBook stays empty rather than throwing. A non-string
        ' value is converted with CStr.
        Dim typeInfo As PropertyInfo = objRes.GetType.GetProperty("Book")
        If typeInfo IsNot Nothing Then
            sBook = CStr(typeInfo.GetValue(objRes, Nothing))
        End If

        typeInfo = objRes.GetType.GetProperty("Page")
        If typeInfo IsNot Nothing Then
            sPage = CStr(typeInfo.GetValue(objRes, Nothing))
        End If

        AddChunk(sBook, sOutput, BookLabel & ": ")
        ' A page of "0" counts as no page. For example, Book "12" with Page "0" yields only the
        ' book chunk.
        If sPage <> "0" Then AddChunk(sPage, sOutput, PageLabel & ": ")
        If ShowVolCert Then
            typeInfo = objRes.GetType.GetProperty("VolCert")
            If typeInfo IsNot Nothing Then
                sVolCert = CStr(typeInfo.GetValue(objRes, Nothing))
            End If
            AddChunk(sVolCert, sOutput, VolCertLabel & ": ")
        End If

        Return sOutput

    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return Nothing
    End Function

    ''' <summary>
    ''' Appends prefix plus chunk only when chunk has non-whitespace content. The space goes in only
    ''' after existing text, so the result never starts with a space.
    ''' </summary>
    Private Sub AddChunk(chunk As String, ByRef container As String, Optional prefix As String = "")
        If Not String.IsNullOrEmpty(chunk) AndAlso chunk.Trim.Length > 0 Then
            If container <> "" Then container &= " "

            container &= prefix & chunk
        End If
    End Sub

End Class
End Namespace
