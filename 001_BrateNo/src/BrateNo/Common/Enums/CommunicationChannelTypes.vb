' Separates duplex channels from in-process ones; values start at 1, not 0.
Namespace BrateNo.Common.Enums
    Public Enum CommunicationChannelTypes
        Duplex = 1
        InProcess = 2
    End Enum
End Namespace
