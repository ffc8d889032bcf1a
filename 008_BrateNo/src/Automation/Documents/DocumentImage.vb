' Keeps one scanned page's metadata and bitmap. Save turns the bitmap into a Group 4 compressed
' one-bit TIFF under the Images folder of the resource_path option, in a department\year\month\day
' subfolder, then queues a matching Images row on the caller's data context. It resolves the
' department name, builds and creates the folder, names the file from the document number and
' zero-padded page, converts and writes the image, then inserts the row. The row is only queued,
' so the caller must submit changes on the same ServerDataDC. The bitmap is disposed during Save,
' so one instance cannot be saved twice.
Imports System.IO
Namespace BrateNo.Automation.Documents
Public Class DocumentImage
    Private _docId As Integer = 0
    Private _relativePath As String = String.Empty
    Private _fileName As String = String.Empty
    Private _pageNumber As Integer = 0
    Private _recordDate As Date? = Nothing
    Private _departmentId As Integer = 0
    Private _image As System.Drawing.Image = Nothing

    Public Property DocumentId() As Integer
        Get
            Return _docId
        End Get
        Set(ByVal value As Integer)
            _docId = value
        End Set
    End Property

    Public Property RelativePath() As String
        Get
            Return _relativePath
        End Get
        Set(ByVal value As String)
            _relativePath = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            _fileName = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as String but stored as Integer, so the setter converts its text to a number
    ''' (non-numeric text fails that conversion) and the getter turns the number back into text.
    ''' </summary>
    Public Property PageNumber() As String
        Get
            Return _pageNumber
        End Get
        Set(ByVal value As String)
            _pageNumber = value
        End Set
    End Property

    Public Property RecordDate() As Date?
        Get
            Return _recordDate
        End Get
        Set(ByVal value As Date?)
            _recordDate = value
        End Set
    End Property

    Public Property DepartmentId() As Integer
        Get
            Return _departmentId
        End Get
        Set(ByVal value As Integer)
            _departmentId = value
        End Set
    End Property

    Public Property Image() As System.Drawing.Image
        Get
            Return _image
        End Get
        Set(ByVal value As System.Drawing.Image)
            _image = value
        End Set
    End Property

    Public Property BurnCallback() As Action(Of DocumentImage, ServerDataDC)

    Public Sub Save(document As Document, db As ServerDataDC)
        Dim exceptione As Exception
        Dim fullResourcePath As String
        Dim fullPathToImage As String
        Dim defaultPath As String
        Dim recordedDate As Date
        Dim sqlImage As Image
        Dim deptName As String
        Dim tf As Nullable(Of Date)
        Dim tenc As Atalasoft.Imaging.Codec.TiffEncoder
        Dim taimg As Atalasoft.Imaging.AtalaImage
        Dim datag As Atalasoft.Imaging.Metadata.TiffTag
        ' Value written to the TIFF PhotometricInterpretation tag, where 0 means white is zero and
        ' 1 means black is zero. It stays 0 when the source is already one-bit, because the
        ' palette is only checked after a conversion.
        Dim SaveNoneDefaultColor As Integer = 0


        ' A non-positive department id on the document falls back to the current user's
        ' department, and an empty name stops Save before any folder or file is touched.
        deptName = getCurrentDepartment(document.DepartmentID, db)
        If String.IsNullOrEmpty(deptName) Then
            Throw New ApplicationException("Department name must have a value to store images correctly. Automation.DocumentImage.Save()")
        Else
            ' Needs an Options row keyed resource_path, whose value is the root that Images is
            ' appended to.
            defaultPath = (From o As [Option] In db.Options
                           Where o.OptionKey = "resource_path").FirstOrDefault.OptionValue

            fullResourcePath = defaultPath & "\Images"
            tf = document.RecordDateTime
            ' The record date chooses the dated folder, so documents without one are filed under
            ' today's date.
            recordedDate = If(tf.HasValue, tf.Value, Date.Now)
            ' Creates the folder if it is absent and overwrites RelativePath and FileName with the
            ' values Save computes, discarding anything set before.
            _relativePath = checkForAndCreateRelativePath(fullResourcePath, deptName, recordedDate)
            _fileName = createFileName(document.DocNumber, _pageNumber)
            fullPathToImage = combinePathsToAbsolutePath(fullResourcePath, _relativePath, _fileName)

            ' This check runs after the folder is created, so a missing bitmap can still leave a
            ' new empty folder behind.
            If (_image Is Nothing) Then
                Throw New NullReferenceException(String.Format("DocumentImage is null, page#: {0}, DocId: {1}", PageNumber, DocumentId))
            End If

            Try
                ' Once the bitmap is copied into an Atalasoft image it is disposed, and the Image
                ' property still points at that disposed object.
                taimg = Atalasoft.Imaging.AtalaImage.FromBitmap(_image)
                _image.Dispose()
                'change pixel format if not already binary
                If taimg.PixelFormat <> Atalasoft.Imaging.PixelFormat.Pixel1bppIndexed Then
                    ' The Using block disposes the original after taimg is reassigned to the
                    ' converted one-bit copy.
                    Using original As Atalasoft.Imaging.AtalaImage = taimg
                        taimg = original.GetChangedPixelFormat(Atalasoft.Imaging.PixelFormat.Pixel1bppIndexed)
                    End Using

                    'Check Pallette - seen white as the 0th pallette on some images causing them come out white or black
                    'should be black
                    Dim palette = taimg.Palette.GetEntry(0)
                    If palette = System.Drawing.Color.Black Then
                        SaveNoneDefaultColor = 1
                    Else
                        SaveNoneDefaultColor = 0
                    End If

                End If

                ' Group 4 fax encoding only handles one-bit images, which is why the pixel format
                ' is forced above.
                tenc = New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Group4FaxEncoding)
                tenc.TiffTags = New Atalasoft.Imaging.Metadata.TiffTagCollection()
                ' Sets the photometric tag, adding it when the lookup finds none, so readers map
                ' palette index 0 to the colour chosen above.
                datag = tenc.TiffTags.LookupTag(Atalasoft.Imaging.Metadata.TiffTagID.PhotometricInterpretation)
                If datag IsNot Nothing Then datag.Data = SaveNoneDefaultColor Else tenc.TiffTags.Add(New Atalasoft.Imaging.Metadata.TiffTag(Atalasoft.Imaging.Metadata.TiffTagID.PhotometricInterpretation, SaveNoneDefaultColor))
                taimg.Save(fullPathToImage, tenc, Nothing)
                taimg.Dispose()

                ' DocID comes from this object's DocumentId, not from the document argument, so
                ' callers must set it before saving.
                sqlImage = New Image With {
                    .DocID = DocumentId,
                    .Filename = _fileName,
                    .RelativePath = _relativePath,
                    .PageNumber = _pageNumber,
                    .ImageTypeID = 1,
                    .LastModified = Now
                }

                ' The file is already on disk at this point, so if the later submit fails the file
                ' stays without a row.
                db.Images.InsertOnSubmit(sqlImage)
            Catch ex As Exception
                exceptione = ex
                ' Rethrows the original exception with its stack intact.
                Throw
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the department's name, or an empty string when no row matches the id, which Save
    ''' treats as fatal.
    ''' </summary>
    Private Function getCurrentDepartment(deptId As Integer, db As ServerDataDC) As String
        Dim dept As Department

        deptId = If(deptId > 0, deptId, CurrentUser.CurrentDeptID)

        dept = (From d As Department In db.Departments
                Where d.DeptID = deptId).FirstOrDefault

        Return If(dept IsNot Nothing, dept.DeptName, String.Empty)
    End Function

    ''' <summary>
    ''' Returns department\yyyy\MMM\dd relative to the resource path. MMM is the current culture's
    ''' abbreviated month name, so folder names follow the machine's locale, and CreateDirectory
    ''' also builds any missing parent levels.
    ''' </summary>
    Private Function checkForAndCreateRelativePath(resourcePath As String, departmentName As String, recordedDate As Date) As String
        Dim relativePath As String
        Dim tyear As String
        Dim thepath As String
        Dim thetahpath As String
        Dim themapath As String
        Dim mystring As String
        tyear = recordedDate.ToString("yyyy")
        Dim tmonth As String = recordedDate.ToString("MMM")
        Dim tdate As String = recordedDate.ToString("dd")
        thepath = resourcePath & "\" & departmentName
        mystring = thepath & "\" & tyear
        thetahpath = mystring & "\" & tmonth
        themapath = thetahpath & "\" & tdate
        If System.IO.Directory.Exists(themapath) Then
        Else
            System.IO.Directory.CreateDirectory(themapath)
        End If
        relativePath = String.Format("{0}\{1}\{2}\{3}", departmentName, tyear, tmonth, tdate)
        Return relativePath
    End Function

    ''' <summary>
    ''' Pads the page number to four digits with zeros: document A100 page 7 gives A100-0007.tif,
    ''' while page 12345 keeps all five digits.
    ''' </summary>
    Private Function createFileName(docNumber As String, pageNumber As Integer) As String
        Dim fileName As String

        fileName = String.Format("{0}-{1}.tif", docNumber, pageNumber.ToString.PadLeft(4).Replace(" ", "0"))

        Return fileName
    End Function

    ''' <summary>
    ''' Joins the three parts with plain backslashes and no checks on separators, giving the
    ''' absolute path the TIFF is written to.
    ''' </summary>
    Private Function combinePathsToAbsolutePath(resourcePath As String, relativePath As String, fileName As String)
        Return String.Format("{0}\{1}\{2}", resourcePath, relativePath, fileName)
    End Function

End Class
End Namespace
