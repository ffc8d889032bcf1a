' Bundles options for exporting one document, identified by DocumentId, as settable flags and
' paths.
Namespace BrateNo.Common.Arguments
Public Class ExportDocumentArgs

    Public Property DocumentId As Int32
    Public Property UseBookAndPageForDocumentNumber As Boolean
    Public Property ShouldIncludeExtendedFields As Boolean
    Public Property ShouldIncludeLegals As Boolean
    Public Property ShouldIncludeParties As Boolean
    Public Property ShouldIncludeRelating As Boolean
    Public Property UsesBookFileStructure As Boolean
    Public Property ExportPath As String
    ''' <summary>
    ''' Nothing leaves the image date filter unset; the value is only carried here, not applied.
    ''' </summary>
    Public Property ExportImagesModifiedAfter As DateTime?
    Public Property ResourcePath As String
    Public Property ShouldExportPrivateImages As Boolean
    ''' <summary>
    ''' HandleExporterImageCopy, ShouldExportData and ShouldAppendExport start True; every other
    ''' Boolean starts False.
    ''' </summary>
    Public Property HandleExporterImageCopy As Boolean = True
    Public Property ShouldExportData As Boolean = True
    Public Property ShouldExportImages As Boolean
    Public Property ShouldOverwriteDirectory As Boolean
    Public Property ShouldAppendExport As Boolean = True

End Class
End Namespace
