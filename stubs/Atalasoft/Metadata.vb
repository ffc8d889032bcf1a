' Stand-in for Atalasoft dotImage's metadata types (Atalasoft.Imaging.Metadata): TIFF tag lists read from and
' written into the file's own directory structure (TIFF 6.0 layout), and the XMP packet kept in tag 700.

Namespace Atalasoft.Imaging.Metadata

    ''' <summary>TIFF tag numbers.</summary>
    Public Enum TiffTagID
        ''' <summary>
        ''' Only these five tag numbers are named in this stub, while the library's TiffTagID names
        ''' the standard TIFF tags; any other number read from a file is still cast to this enum,
        ''' just without a name.
        ''' </summary>
        BitsPerSample = 258
        Compression = 259
        PhotometricInterpretation = 262
        Xmp = 700
        WangAnnotation = 32932
    End Enum

    Public Class TiffTag
        Public Sub New(id As TiffTagID, data As Object)
            Me.ID = id
            Me.Data = data
        End Sub

        Public Property ID As TiffTagID
        Public Property Data As Object
    End Class

    Public Class TiffTagCollection
        Inherits System.Collections.ObjectModel.Collection(Of TiffTag)

        Public Function LookupTag(id As TiffTagID) As TiffTag
            Return Me.FirstOrDefault(Function(t) t.ID = id)
        End Function
    End Class

    ''' <summary>One page (image file directory) of a TIFF file.</summary>
    Public Class TiffDirectory
        Public ReadOnly Property Tags As New TiffTagCollection
    End Class

    Public Class TiffFile
        Public ReadOnly Property Images As New List(Of TiffDirectory)

        Public Sub Read(stream As Stream)
            Images.Clear()
            Using ms As New MemoryStream()
                stream.CopyTo(ms)
                For Each ifd In TiffStructure.ReadDirectories(ms.ToArray())
                    Dim dir As New TiffDirectory
                    For Each t In ifd : dir.Tags.Add(t) : Next
                    Images.Add(dir)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Reads the XMP packet (tag 700) of a TIFF file's first page.</summary>
    Public Class XmpParser
        Public Function BytesFromImage(fileName As String) As Byte()
            Dim dirs = TiffStructure.ReadDirectories(File.ReadAllBytes(fileName))
            If dirs.Count = 0 Then Return Nothing
            Dim tag = dirs(0).FirstOrDefault(Function(t) t.ID = TiffTagID.Xmp)
            Return If(tag Is Nothing, Nothing, TryCast(tag.Data, Byte()))
        End Function
    End Class

    ''' <summary>Reads the tag lists of a TIFF file and adds or replaces tags of its first page.</summary>
    Friend Module TiffStructure
        Private ReadOnly TypeSizes As Integer() = {0, 1, 1, 2, 4, 8, 1, 1, 2, 4, 8, 4, 8}

        Private Function U16(b As Byte(), o As Integer, le As Boolean) As Integer
            Return If(le, b(o) Or (CInt(b(o + 1)) << 8), (CInt(b(o)) << 8) Or b(o + 1))
        End Function

        Private Function U32(b As Byte(), o As Integer, le As Boolean) As Long
            Return If(le, CLng(U16(b, o, le)) Or (CLng(U16(b, o + 2, le)) << 16), (CLng(U16(b, o, le)) << 16) Or U16(b, o + 2, le))
        End Function

        Private Sub Put16(b As List(Of Byte), v As Integer, le As Boolean)
            If le Then b.Add(CByte(v And 255)) : b.Add(CByte((v >> 8) And 255)) Else b.Add(CByte((v >> 8) And 255)) : b.Add(CByte(v And 255))
        End Sub

        Private Sub Put32(b As List(Of Byte), v As Long, le As Boolean)
            If le Then Put16(b, CInt(v And &HFFFF), le) : Put16(b, CInt((v >> 16) And &HFFFF), le) Else Put16(b, CInt((v >> 16) And &HFFFF), le) : Put16(b, CInt(v And &HFFFF), le)
        End Sub

        Private Function IsTiff(b As Byte()) As Boolean
            Return b.Length >= 8 AndAlso ((b(0) = 73 AndAlso b(1) = 73) OrElse (b(0) = 77 AndAlso b(1) = 77))
        End Function

        Public Function ReadDirectories(b As Byte()) As List(Of List(Of TiffTag))
            Dim result As New List(Of List(Of TiffTag))
            If Not IsTiff(b) Then Return result
            Dim le = b(0) = 73
            Dim offset = U32(b, 4, le)
            Dim seen As New HashSet(Of Long)
            While offset > 0 AndAlso offset + 2 <= b.Length AndAlso seen.Add(offset)
                Dim n = U16(b, CInt(offset), le)
                Dim tags As New List(Of TiffTag)
                For i = 0 To n - 1
                    Dim e = CInt(offset) + 2 + i * 12
                    If e + 12 > b.Length Then Exit For
                    Dim id = U16(b, e, le), type = U16(b, e + 2, le)
                    Dim count = CInt(U32(b, e + 4, le))
                    Dim size = If(type < TypeSizes.Length, TypeSizes(type), 1) * count
                    Dim at = If(size <= 4, e + 8, CInt(U32(b, e + 8, le)))
                    If at + size > b.Length Then Continue For
                    tags.Add(New TiffTag(CType(id, TiffTagID), ReadValue(b, at, type, count, size, le)))
                Next
                result.Add(tags)
                Dim nextAt = CInt(offset) + 2 + n * 12
                offset = If(nextAt + 4 <= b.Length, U32(b, nextAt, le), 0)
            End While
            Return result
        End Function

        Private Function ReadValue(b As Byte(), at As Integer, type As Integer, count As Integer, size As Integer, le As Boolean) As Object
            Select Case type
                Case 2
                    Return System.Text.Encoding.ASCII.GetString(b, at, size).TrimEnd(ChrW(0))
                Case 3, 4
                    Dim values(count - 1) As Integer
                    For i = 0 To count - 1
                        values(i) = If(type = 3, U16(b, at + i * 2, le), CInt(U32(b, at + i * 4, le)))
                    Next
                    Return If(count = 1, CObj(values(0)), values)
                Case Else
                    Dim raw(size - 1) As Byte
                    Array.Copy(b, at, raw, 0, size)
                    Return raw
            End Select
        End Function

        ''' <summary>Gives the file back with the tags set on its first page: a new directory holding the old entries
        ''' and these is written at the end, and the header points at it (the old data stays where it was).</summary>
        Public Function WithTags(b As Byte(), tags As IEnumerable(Of TiffTag)) As Byte()
            If Not IsTiff(b) Then Return b
            Dim le = b(0) = 73
            Dim ifd = CInt(U32(b, 4, le))
            Dim n = U16(b, ifd, le)
            Dim entries As New SortedDictionary(Of Integer, Byte())
            For i = 0 To n - 1
                Dim raw(11) As Byte
                Array.Copy(b, ifd + 2 + i * 12, raw, 0, 12)
                entries(U16(raw, 0, le)) = raw
            Next
            Dim nextIfd = U32(b, ifd + 2 + n * 12, le)
            Dim out As New List(Of Byte)(b)
            For Each t In tags
                Dim type As Integer, count As Integer, data As Byte()
                If TypeOf t.Data Is Byte() Then
                    type = 1 : data = DirectCast(t.Data, Byte()) : count = data.Length
                ElseIf TypeOf t.Data Is String Then
                    type = 2 : data = System.Text.Encoding.ASCII.GetBytes(CStr(t.Data) & ChrW(0)) : count = data.Length
                Else
                    Dim v = CLng(t.Data)
                    Dim tmp As New List(Of Byte)
                    If v >= 0 AndAlso v <= 65535 Then type = 3 : Put16(tmp, CInt(v), le) Else type = 4 : Put32(tmp, v, le)
                    data = tmp.ToArray() : count = 1
                End If
                Dim entry As New List(Of Byte)
                Put16(entry, t.ID, le) : Put16(entry, type, le) : Put32(entry, count, le)
                If data.Length <= 4 Then
                    entry.AddRange(data)
                    While entry.Count < 12 : entry.Add(0) : End While
                Else
                    If out.Count Mod 2 = 1 Then out.Add(0)
                    Put32(entry, out.Count, le)
                    out.AddRange(data)
                End If
                entries(t.ID) = entry.ToArray()
            Next
            If out.Count Mod 2 = 1 Then out.Add(0)
            Dim newIfd = out.Count
            Put16(out, entries.Count, le)
            For Each e In entries.Values : out.AddRange(e) : Next
            Put32(out, nextIfd, le)
            Dim header As New List(Of Byte)
            Put32(header, newIfd, le)
            Dim result = out.ToArray()
            header.CopyTo(result, 4)
            Return result
        End Function
    End Module

End Namespace
