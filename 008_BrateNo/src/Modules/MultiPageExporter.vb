Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Imaging

' A document's pages written as one multi-page TIFF (the auto-indexer's export).
Namespace ImageExporter

    ''' <summary>
    ''' Builds one TIFF from a document's stored page images and reports the outcome in an
    ''' ExportResults; the no-pages and existing-file cases come back as statuses, while errors
    ''' reading or writing images are not caught here and reach the caller.
    ''' </summary>
    Public Class MultiPageExporter

        Public Enum ExportStatus
            Success
            NoImages
            PathOrFileError
            Failed
        End Enum

        ''' <summary>
        ''' fileName is filled in from the start, so even an early return names the target file;
        ''' pageCount counts the frames written.
        ''' </summary>
        Public Class ExportResults
            Public status As ExportStatus
            Public exceptionMessage As String
            Public pageCount As Integer
            Public fileName As String
        End Class

        Private ReadOnly _connectionString As String

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Writes the document's pages, in page order, into one TIFF file. Pages of a private image
        ''' type are left out unless <paramref name="includePrivate"/>; an existing file is replaced, or
        ''' with <paramref name="keepExisting"/> kept and reported as a file error.
        ''' </summary>
        Public Function ExportMultiPageImage(ByVal docId As Integer, ByVal fileName As String, ByVal includePrivate As Boolean, ByVal keepExisting As Boolean) As ExportResults
            Dim result As New ExportResults With {.fileName = fileName}
            Dim imagesFolder As String = modMain.AppOptions.GetOption("resource_path")
            ' When the resource_path option is empty the program's own folder is used, so pages
            ' are looked for under StartupPath\Images.
            imagesFolder = If(imagesFolder = "", Application.StartupPath, imagesFolder) & "\Images"

            Dim pages As New List(Of String)
            ' The LEFT JOIN keeps images whose type has no ImageTypes row, and the IS NULL test
            ' counts them as not private, so only types with a nonzero Private flag are dropped
            ' when includePrivate is False.
            Using cmd As New OleDbCommand("SELECT Images.RelativePath, Images.Filename FROM Images LEFT JOIN ImageTypes ON ImageTypes.ImageTypeID = Images.ImageTypeID " _
                                          & "WHERE Images.DocID = ?" & If(includePrivate, "", " AND (ImageTypes.Private IS NULL OR ImageTypes.Private = 0)") _
                                          & " ORDER BY Images.PageNumber", modMain.SharedConnection)
                cmd.Parameters.AddWithValue("@DocID", docId)
                Using rs As OleDbDataReader = cmd.ExecuteReader
                    Do While rs.Read
                        ' Each page path is imagesFolder\RelativePath\Filename; for example,
                        ' RelativePath Docs and Filename p1.tif give ...\Images\Docs\p1.tif.
                        pages.Add(imagesFolder & "\" & rs("RelativePath") & "\" & rs("Filename"))
                    Loop
                End Using
            End Using

            If pages.Count = 0 Then
                result.status = ExportStatus.NoImages
                Return result
            End If
            ' Without keepExisting an existing file is not refused here; the first Save below
            ' overwrites it.
            If IO.File.Exists(fileName) And keepExisting Then
                result.status = ExportStatus.PathOrFileError
                result.exceptionMessage = "The file " & fileName & " already exists."
                Return result
            End If

            Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = "image/tiff")
            Dim first As Bitmap = Nothing
            Try
                For Each page As String In pages
                    Dim frame As New Bitmap(page)
                    If first Is Nothing Then
                        ' The first frame stays open for the whole loop because every later page
                        ' is appended through it with SaveAdd; the Finally disposes it.
                        first = frame
                        Using parameters As New EncoderParameters(1)
                            parameters.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.MultiFrame))
                            ' The MultiFrame flag starts a multi-page file, FrameDimensionPage
                            ' appends each later page, and the closing Flush finishes the file.
                            first.Save(fileName, codec, parameters)
                        End Using
                    Else
                        Using parameters As New EncoderParameters(1)
                            parameters.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.FrameDimensionPage))
                            first.SaveAdd(frame, parameters)
                        End Using
                        frame.Dispose()
                    End If
                    ' A page that fails to load throws before this count, so no result is returned
                    ' for a partial export.
                    result.pageCount += 1
                Next
                Using parameters As New EncoderParameters(1)
                    parameters.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.Flush))
                    first.SaveAdd(parameters)
                End Using
            Finally
                If first IsNot Nothing Then first.Dispose()
            End Try

            result.status = ExportStatus.Success
            Return result
        End Function

    End Class

End Namespace
