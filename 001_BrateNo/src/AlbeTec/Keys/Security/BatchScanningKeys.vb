Namespace AlbeTec.Keys.Security
''' <summary> Key values used in Batch Scanning Security </summary>
Public Module BatchScanningKeys
    ''' <summary>
    ''' These keys have their own stored text, distinct from the erase and lighten/darken keys in
    ''' DocumentKeys, so batch scanning and document viewing are granted separately.
    ''' </summary>
    Public Const ProcessBatchWithPreviousImages As String = "batch_scan_previous_images"
    Public Const BatchScanningAllowErase As String = "batch_scan_allow_erase" 'permission to the erase image tool (cropping properties) 
    Public Const BatchScanningAllowLightenDarken As String = "batch_scan_allow_brightendarken" 'permission to the lighten/darken scanned images
End Module
End Namespace
