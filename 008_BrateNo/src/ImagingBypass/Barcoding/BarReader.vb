Imports BrateNo.ImagingBypass.Imaging
Imports BrateNo.ImagingBypass.Processing

Namespace BrateNo.ImagingBypass.Barcoding

    ''' <summary>
    ''' A barcode reader.
    ''' </summary>
    Public Class BarReader

        ''' <summary>
        ''' Initializes a new instance of the BarReader class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Initializes a new instance of the BarReader class with the image provided.
        ''' </summary>
        ''' <param name="image">Image to be processed.</param>
        Public Sub New(ByVal image As BrateNo.ImagingBypass.Imaging.AtalaImage)
        End Sub

        ''' <summary>
        ''' Reads barcodes from the given image. The process can be customized
        ''' by supplying the region of the image and the barcode symbology to be
        ''' used.
        ''' </summary>
        ''' <param name="options">Options for reading the barcodes.</param>
        ''' <returns>Array of barcodes found.</returns>
        ''' <remarks>
        ''' <a href="barcodingoverview.htm">Barcodes overview</a>
        ''' </remarks>
        Public Function ReadBars(ByVal options As ReadOpts) As Barcode()
            ' Returns Nothing rather than an empty array for any options, including Nothing, so
            ' callers must test for Nothing before reading Length or looping with For Each, or a
            ' NullReferenceException is thrown.
            Return Nothing
        End Function

    End Class

End Namespace
