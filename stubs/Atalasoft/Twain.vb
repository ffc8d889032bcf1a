' Stand-in for Atalasoft's TWAIN acquisition (Atalasoft.Twain). A scanner is a device that can't be had here:
' this is a plain stand-in with one source, a feeder loaded from the folder that the appSettings key
' "ScannerFolder" (else the environment variable BRATENO_SCANNER_FOLDER) names: each acquisition yields the
' folder's page images in name order, at their resolution; a page whose file carries none (Mono reads it as 0) comes
' at the device's 200 dpi, as a scanner hands out every page. With no folder named, it yields one blank white letter
' page (200 dpi).
Imports System.Configuration

Namespace Atalasoft.Twain

    Public Enum CountryCode
        USA = 1
    End Enum

    Public Enum LanguageType
        English = 2
        EnglishUSA = 13
    End Enum

    <Flags>
    Public Enum TwainDataGroupFlags
        Control = 1
        Image = 2
        Audio = 4
    End Enum

    Public Class Identity
        Public Property Country As CountryCode
        Public Property Info As String
        Public Property Language As LanguageType
        Public Property Manufacturer As String
        Public Property ProductFamily As String
        Public Property ProductName As String
        Public Property ProtocolMajor As Integer
        Public Property ProtocolMinor As Integer
        Public Property SupportedGroups As TwainDataGroupFlags
        Public Property VersionMajor As Integer
        Public Property VersionMinor As Integer
    End Class

    Public Class AcquireEventArgs
        Inherits EventArgs
        Public Sub New(image As Bitmap)
            Me.Image = image
        End Sub
        Public ReadOnly Property Image As Bitmap
    End Class

    Public Class Device
        Friend Sub New(owner As Acquisition)
            _owner = owner
            Identity = New Identity With {.ProductName = "Stand-in scanner", .Manufacturer = "Stand-in", .ProductFamily = "Scanner"}
        End Sub

        Private ReadOnly _owner As Acquisition
        Public ReadOnly Property Identity As Identity

        Private Shared ReadOnly _pageExtensions As String() = {".tif", ".tiff", ".png", ".bmp", ".jpg", ".jpeg", ".gif"}
        ''' <summary>The resolution the device scans at (the program asks for none).</summary>
        Private Const Dpi As Single = 200

        ''' <summary>Yields the pages of the folder named (else one blank page), then reports the acquisition finished.</summary>
        Public Sub Acquire()
            Dim folder As String = ConfigurationManager.AppSettings("ScannerFolder")
            If String.IsNullOrEmpty(folder) Then folder = Environment.GetEnvironmentVariable("BRATENO_SCANNER_FOLDER")
            If String.IsNullOrEmpty(folder) Then
                Dim page As New Bitmap(1700, 2200)
                page.SetResolution(Dpi, Dpi)
                Using g = Graphics.FromImage(page)
                    g.Clear(Color.White)
                End Using
                _owner.OnImageAcquired(New AcquireEventArgs(page))
            Else
                For Each file As String In Directory.GetFiles(folder).Where(Function(f) _pageExtensions.Contains(Path.GetExtension(f).ToLowerInvariant())).OrderBy(Function(f) f, StringComparer.Ordinal)
                    ' A copy, so the file is not held open while the page is used.
                    Using stored As New Bitmap(file)
                        Dim page As New Bitmap(stored)
                        page.SetResolution(If(stored.HorizontalResolution > 0, stored.HorizontalResolution, Dpi), If(stored.VerticalResolution > 0, stored.VerticalResolution, Dpi))
                        _owner.OnImageAcquired(New AcquireEventArgs(page))
                    End Using
                Next
            End If
            _owner.OnAcquireFinished()
        End Sub
    End Class

    Public Class DeviceCollection
        Friend Sub New(owner As Acquisition)
            [Default] = New Device(owner)
        End Sub
        Public ReadOnly Property [Default] As Device
        Public ReadOnly Property Count As Integer = 1
        Default Public ReadOnly Property Item(index As Integer) As Device
            Get
                Return [Default]
            End Get
        End Property
    End Class

    Public Class Acquisition
        Inherits Component

        Public Sub New()
            Devices = New DeviceCollection(Me)
        End Sub

        Public ReadOnly Property ApplicationIdentity As New Identity
        Public Property Parent As Control
        Public ReadOnly Property Devices As DeviceCollection

        Public Event ImageAcquired As EventHandler(Of AcquireEventArgs)
        Public Event AcquireFinished As EventHandler

        ''' <summary>There is one source; choosing it needs no dialog.</summary>
        Public Function ShowSelectSource() As Device
            Return Devices.Default
        End Function

        Public Sub Acquire()
            Devices.Default.Acquire()
        End Sub

        Friend Sub OnImageAcquired(e As AcquireEventArgs)
            RaiseEvent ImageAcquired(Me, e)
        End Sub

        Friend Sub OnAcquireFinished()
            RaiseEvent AcquireFinished(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
