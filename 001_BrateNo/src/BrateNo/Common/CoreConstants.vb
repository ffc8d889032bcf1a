Namespace BrateNo.Common
    ''' <summary>
    ''' Names shared by the parts, such as the database type names the data checks compare with.
    ''' </summary>
    Public NotInheritable Class CoreConstants
        Public Const DATETIME As String = "datetime"
    End Class
End Namespace
