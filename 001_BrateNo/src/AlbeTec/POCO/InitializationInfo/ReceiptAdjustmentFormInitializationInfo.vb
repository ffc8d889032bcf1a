' Carries the settings a receipt adjustment form loads with: lookup lists of adjustment types,
' cash drawers and payment types, permission flags for voiding one's own or others' adjustments,
' and flags for filling and showing receipt date and time.
Imports BrateNo.Common.POCO.Lookups
Imports System.Collections.Generic

Namespace BrateNo.Common.POCO.InitializationInfo
Public Class ReceiptAdjustmentFormInitializationInfo
    Public Property AdjustmentTypes() As List(Of AdjustmentTypeComboBoxItem)
    Public Property CanVoidOwnAdjustment() As Boolean
    Public Property CanVoidOthersAdjustment() As Boolean
    Public Property CashDrawers() As List(Of StandardComboBoxItem)
    Public Property LeaveReceiptDateTimeBlank() As Boolean
    Public Property LeaveReceiptTimeBlank() As Boolean
    Public Property PaymentTypes() As List(Of StandardComboBoxItem)
    Public Property SetReceiptDateTimeOnSave() As Boolean
    Public Property SetReceiptDateTimeOnOpen() As Boolean
    Public Property UseLongTimeFormat() As Boolean
End Class
End Namespace
