' Order request statuses numbered from 1 with display labels, so zero is not a status.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' API_ERequestOrderStatus
    ''' </summary>
    Public Enum ERequestOrderRequestStatuses
        <Description("Received")> Received = 1
        <Description("Accepted")> Accepted = 2
        <Description("No Record")> NoRecord = 3
        <Description("Rejected")> Rejected = 4
        <Description("County Processing")> CountyProcessing = 5
''' <summary>
''' These two have no label and take 6 and 7.
''' </summary>
AwaitingAssignment
PendingActivePayment
    End Enum
End Namespace
