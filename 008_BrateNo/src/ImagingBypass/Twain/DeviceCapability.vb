' TWAIN capability identifiers. Each value matches the TwainLibrary member named in its trailing
' comment, so these numbers must stay unchanged for device calls.
Namespace BrateNo.ImagingBypass.Twain
Public Enum DeviceCapability
  ICAP_THRESHOLD = &H1123   'TwainLibrary.DeviceCapability.ICAP_THRESHOLD	
  ICAP_BRIGHTNESS = &H1101	  'TwainLibrary.DeviceCapability.ICAP_BRIGHTNESS	
  ICAP_CONTRAST   = &H1103	  'TwainLibrary.DeviceCapability.ICAP_CONTRAST	
  ICAP_FRAMES	    = &H1114	  'TwainLibrary.DeviceCapability.ICAP_FRAMES	
  CAP_AUTOFEED    = &H1007	  'TwainLibrary.DeviceCapability.CAP_AUTOFEED	
End Enum
End Namespace
