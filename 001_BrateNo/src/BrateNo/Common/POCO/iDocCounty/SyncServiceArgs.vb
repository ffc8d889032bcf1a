' Supplies the county key, password and two connection strings that each sync argument class
' inherits.
Namespace BrateNo.Common.POCO.iDocCounty
    Public Class SyncServiceArgs
        Public Property CountyKey As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property MasterConnectionInfo As String = String.Empty
        Public Property CountyConnectionInfo As String = String.Empty
    End Class
End Namespace
