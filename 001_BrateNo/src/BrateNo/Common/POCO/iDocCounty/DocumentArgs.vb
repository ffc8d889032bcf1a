Namespace BrateNo.Common.POCO.iDocCounty
    ''' <summary>
    ''' A document sent to the county's iDoc sync service, with the sign-in values every sync
    ''' call carries.
    ''' </summary>
    Public Class DocumentArgs
        Inherits SyncServiceArgs
        Public Property Document As iDocSync.Document
    End Class
End Namespace
