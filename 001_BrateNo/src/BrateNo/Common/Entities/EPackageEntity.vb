' Holds one package record as plain auto-properties with no logic or validation. DateTimeReceived,
' WorkflowTaskID and DocumentCount are nullable, so they can hold Nothing, while the Integer IDs
' default to zero.
Namespace BrateNo.Common.Entities
    Public Class EPackageEntity
        Public Property EPackageID As Integer
        Public Property EVendorID As Integer
        Public Property StatusID As Integer
        Public Property PackageNumber As String
        Public Property SubmitterName As String
        Public Property DateTimeReceived As Date?
        Public Property XMLRelativePath As String
        Public Property XMLFileName As String
        Public Property WorkflowTaskID As Integer?
        Public Property ContactName As String
        Public Property ContactType As String
        Public Property ContactValue As String
        Public Property DocumentCount As Integer?
        Public Property PriorPackageNumber As String
        Public Property IsGovToGov As Boolean
        Public Property GovToGovePackageFileName As String
        Public Property IsUsingRedesign As Boolean
        ''' <summary>
        ''' Starts as Nothing rather than an empty list, so callers must assign a list before adding
        ''' contact points.
        ''' </summary>
        Public Property ContactPoints As List(Of EPackageContactPointEntity)
    End Class

End Namespace
