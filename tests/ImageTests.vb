Imports System.Drawing
Imports System.IO
Imports BrateNo.Services
Imports Xunit

''' <summary>
''' Document images: a page's image row kept and moved through ImageService, and the conversions
''' ImageProcessor makes of image files (TIFF to bitonal Group 4, PDF to TIFF).
''' </summary>
Public Class ImageTests

    ''' <summary>
    ''' Exercises ImageService on a database from TestDatabase.Create. It adds a page image to a
    ''' document, moves the row to a new path and file name, and reads it back by path with the
    ''' joined document number and department name. It also checks ImageProcessor's conversion of a
    ''' grayscale TIFF into a bitonal Group 4 file at the same path, through its TIFF tags, size and
    ''' pixels.
    ''' </summary>
    <Fact>
    Public Sub PageImageAddedToADocumentIsFoundByItsNewPathOnceMoved()
        Dim connectionString = TestDatabase.Create()
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' The department and document rows exist first so the image found by path can
                ' carry the document number and department name.
                command.CommandText = "INSERT INTO Departments (DeptID, DeptName) VALUES (5, 'Recorder');" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime) VALUES (40, '2026-000040', 5, '2026-03-02')"
                command.ExecuteNonQuery()
            End Using
        End Using
        Dim service As New ImageService(connectionString)

        service.AddImageEntity(New BrateNo.Common.Entities.ImageEntity With {.DocumentId = 40, .PageNumber = 1, .RelativePath = "Images\2026\03", .Filename = "2026-000040-0001.tif"})
        Dim page = service.GetImagesByDocumentId(40).Single()
        Assert.Equal("2026-000040-0001.tif", page.Filename)

        ' Only the stored row is checked; no file exists on disk for this page.
        service.UpdateImageFileAndPath(page.ImageId, "Images\2026\Mar\02", "40-1.tif")

        ' Nothing is left under the old path, so the row was changed rather than copied.
        Assert.Empty(service.GetImagesByPath("Images\2026\03"))
        Dim moved = service.GetImagesByPath("Images\2026\Mar\02").Single()
        Assert.Equal({"2026-000040", "Recorder", "40-1.tif"}, {moved.DocumentNumber, moved.DepartmentName, moved.FileName})
        Assert.Equal(1, moved.PageNumber)
    End Sub

    <Fact>
    Public Sub GrayscaleTiffIsRewrittenAsABitonalPage()
        ' A random temp name keeps runs from sharing one file.
        Dim file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".tif")
        ' A 24-bit page, white, with a black rectangle from (20,20) to (100,60).
        Using page As New Bitmap(200, 100, Imaging.PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(page)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 20, 20, 80, 40)
            End Using
            page.Save(file, Imaging.ImageFormat.Tiff)
        End Using

        ' The returned path equals the input, so the file is rewritten in place.
        Assert.Equal(file, New BrateNo.Processors.ImageProcessor(TestDatabase.Create()).ConvertTifToG4(file))

        Using converted As New Bitmap(file)
            ' TIFF tags: Compression (259) 4 is CCITT Group 4, BitsPerSample (258) 1 is bitonal.
            Assert.Equal(4, BitConverter.ToUInt16(converted.GetPropertyItem(259).Value, 0))
            Assert.Equal(1, BitConverter.ToUInt16(converted.GetPropertyItem(258).Value, 0))
            Assert.Equal(New Size(200, 100), converted.Size)
            ' (50,40) lies inside the rectangle and (150,80) outside it, so both areas keep their
            ' colour through the conversion.
            Assert.Equal(Color.Black.ToArgb(), converted.GetPixel(50, 40).ToArgb())
            Assert.Equal(Color.White.ToArgb(), converted.GetPixel(150, 80).ToArgb())
        End Using
    End Sub

End Class
