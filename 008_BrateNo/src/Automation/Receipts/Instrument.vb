' Plain data holder pairing an instrument's name with its integer ID.
Namespace BrateNo.Automation.Receipts
Public Class Instrument
    Property Name As String
    Property ID As Integer
End Class
End Namespace
