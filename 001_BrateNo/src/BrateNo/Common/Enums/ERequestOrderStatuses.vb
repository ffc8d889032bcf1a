' Lists request order statuses, most paired with display text through a Description attribute.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums


    Public Enum ERequestOrderStatuses

        ''' <summary>
        ''' Starting at 1 leaves the default value 0 unnamed, and later members take 2 through 6.
        ''' </summary>
        <Description("Received")>
        Received = 1

        <Description("All Items Fulfilled")>
        AllItemsFulfilled

        <Description("Not Fulfilled")>
        NotFulfilled

        <Description("County Processing")>
        CountyProcessing

        <Description("Partially Fulfilled")>
        PartiallyFilled

        ''' <summary>
        ''' Value 6, with no Description attribute.
        ''' </summary>
        PendingActivePayment
    End Enum

End Namespace
