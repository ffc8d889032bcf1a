Namespace AlbeTec.Enums
''' <summary>
''' TIF compression types.
''' </summary>
''' <remarks></remarks>
Public Enum TIFCompressionTypes


	''' <summary>
	''' Limits the image size. A 240 dpi 8.5 by 11 inch 16 color 
	''' uncompressed, noninterlaced image takes 4 MB. CCITT1D
	''' compression reduces the size to under 1.5 MB for a bilevel image.
	''' </summary>
	NoCompression = 1

	''' <summary>
	''' Produces TIFF files that are not as small as the fax-compatible 
	''' formats, but are much smaller than TIFF output without compression.
	''' </summary>
	CCITTGroup3 = 2

	''' <summary>
	''' Produces TIFF files that are compatible with most library fax systems.
	''' CCITTGroup3 FaxCompatibleCCITTG3 images are always black and white.
	''' </summary>
	FaxCompatibleCCITTG3 = 3

	''' <summary>
	''' Produces TIFF files that are fax-compatible and the smallest in size 
	''' allowed by the TIFF standard.
	''' </summary>
	FaxCompatibleCCITTG4 = 4

	''' <summary>
	''' Lempel-Ziv-Welch, a dictionary-based lossless compression costs 
	''' about three times as much CPU time as CCITTG4 compression, but 
	''' preserves gray scale data. Allows for the adjustment of quality
	''' and the size of the TIFF file for the compression method.
	''' </summary>
	LZW = 5
End Enum
End Namespace
