Imports System.Globalization
Imports BrateNo.Common.Enums

''' <summary>
''' One annotation found on a page of an image file, as ImageProcessor.WriteAnnotationDataToFile
''' logs it: one line under the header FullImagePath|FileName|PageNum|AnnoX|AnnoY|AnnoW|AnnoH|Date|
''' Timestamp|AnnotationType|AnnotationText|Font|Size|Style.
''' </summary>
Public Class Annotation

    Public Property File As IO.FileInfo
    Public Property Page As Integer
    Public Property AnnotationLocation As PointF
    Public Property AnnotationSize As SizeF
    Public Property CreationDate As String
    Public Property CreationTime As String
    Public Property IsTextAnnotation As Boolean
    Public Property AnnotationText As String = String.Empty
    Public Property FontName As String = String.Empty
    Public Property FontSize As String = String.Empty
    Public Property FontStyle As String = String.Empty

    ''' <summary>
    ''' The pipe-separated line in the columns of the extract's header; positions and sizes in
    ''' whole pixels. Every output format writes this layout.
    ''' </summary>
    Public Overloads Function ToString(outputFormat As AnnotationExtractOutputFormats) As String
        Dim fields As String() = {
            File.FullName,
            File.Name,
            Page.ToString(CultureInfo.InvariantCulture),
            CInt(AnnotationLocation.X).ToString(CultureInfo.InvariantCulture),
            CInt(AnnotationLocation.Y).ToString(CultureInfo.InvariantCulture),
            CInt(AnnotationSize.Width).ToString(CultureInfo.InvariantCulture),
            CInt(AnnotationSize.Height).ToString(CultureInfo.InvariantCulture),
            CreationDate,
            CreationTime,
            If(IsTextAnnotation, "Text", "Redaction"),
            AnnotationText,
            FontName,
            FontSize,
            FontStyle}
        Return String.Join("|", fields)
    End Function

End Class
