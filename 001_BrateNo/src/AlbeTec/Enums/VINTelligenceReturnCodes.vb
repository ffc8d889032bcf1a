' Return codes for a VIN check, each with a Description holding its message. The first seven take
' 0 to 6. ValidationNeverAttempted is set to 10, leaving 7 to 9 unused, and the last two become 11
' and 12.
Imports System.ComponentModel

Namespace AlbeTec.Enums
''' <summary>
''' VINTelligence return codes.
''' </summary>
''' <remarks></remarks>
Public Enum VINTelligenceReturnCodes
	''' <summary>
	''' Being 0, this is also the value of any unset variable of this type.
	''' </summary>
	<Description("Decoded clean. Check digit (9th position) is correct")> DecodedCleanCheckDigitMatches
	<Description("Decoded clean. Check digit does not calculate properly")> DecodedCleanCheckDigitDoesNotCalculateProperly
	<Description("Correction suggested. Check digit calculates properly")> CorrectedCheckDigitCalculatesCorrectly
	<Description("Correction suggested. Check digit does not calculate properly")> CorrectedCheckDigitDoesNotCalculateProperly
	<Description("Could not decode. Check digit calculates properly")> CouldNotDecodeCheckDigitCalculatesProperly
	<Description("Could not decode. Check digit does not calculate properly")> CouldNotDecodeCheckDigitDoesNotCalculateProperly
	<Description("Customer is not licensed to receive data")> CustomerNotLicensed
	<Description("VIN has never been validated")> ValidationNeverAttempted = 10
	<Description("Connection to service failed")> ConnectionFailed
	<Description("Exception occurred")> ExceptionOccurred
End Enum
End Namespace
