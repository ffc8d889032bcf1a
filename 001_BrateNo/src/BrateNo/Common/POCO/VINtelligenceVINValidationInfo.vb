' Pairs the latest log message with a VIN validation return code.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.POCO
Public Class VINtelligenceVINValidationInfo
    Public Property MostRecentLogMessage As String
    Public Property ReturnCode As VINTelligenceReturnCodes
End Class
End Namespace
