' Holds the database server and database name used to reach a county database.
Namespace BrateNo.Common.POCO.iDocMaster
Public Class iDocCountyConnectionInfo

    Public Property DatabaseServer As String
    Public Property DatabaseName As String
End Class
End Namespace
