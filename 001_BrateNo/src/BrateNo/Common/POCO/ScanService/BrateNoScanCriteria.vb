Namespace BrateNo.Common.POCO.ScanService
    ''' <summary>
    ''' Holds scan settings as plain properties with no validation, so unset numbers read 0, flags
    ''' False, and DeviceName and ImageGuid Nothing.
    ''' </summary>
    Public Class BrateNoScanCriteria
        Public Property FrameSize As Integer
        Public Property CustomScanWidth As Integer
        Public Property CustomScanHeight As Integer
        Public Property DuplexEnabled As Boolean
        Public Property DocumentFeeder As Boolean
        Public Property FlipBacks As Boolean
        Public Property DeviceName As String

        Public Property EnableADF As Boolean

        Public Property Threshold As Double
        Public Property Brightness As Double
        Public Property Contrast As Double
        Public Property ImageGuid As String

    End Class

    ''' <summary>
    ''' Every flag defaults to False, so a new instance reports no capability until a caller sets
    ''' it.
    ''' </summary>
    Public Class TwainDeviceCapabilities
        Public Property CanOpen As Boolean
        Public Property CapFrames As Boolean
        Public Property CapAutoFeed As Boolean
        Public Property CapThreshold As Boolean
        Public Property CapBrightness As Boolean
        Public Property CapContrast As Boolean

    End Class

    Public Class TwainDeviceCollection
        ''' <summary>
        ''' The public setter lets callers replace the list or set it to Nothing, so only a new
        ''' collection is sure to hold a list.
        ''' </summary>
        Public Property Devices As List(Of String)
        ''' <summary>
        ''' Nothing here checks that DefaultDevice is one of the names in Devices.
        ''' </summary>
        Public Property DefaultDevice As String

        ''' <summary>
        ''' Devices starts as an empty list, so a new collection can be enumerated at once.
        ''' DefaultDevice stays Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            Me.Devices = New List(Of String)
        End Sub
    End Class


End Namespace
