' Declares an imaging class that holds only a private constant naming the "tifflzw" output format
' string and exposes no members.
Imports System.Security.Principal
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Codec.Jbig2
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.WinControls
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities

Public Class ImagingProcessor

#Region "Constants"
    Private Const TIF_OUTPUT_FORMAT As String = "tifflzw"
#End Region

End Class
