' Holds one account group as plain properties.
Namespace BrateNo.Common.Entities
Public Class AccountGroupEntity
#Region "Properties"
    Public Property Id As Integer
    Public Property ReportName As String
    Public Property Description As String
    ''' <summary>
    ''' A plain Integer, so an unset sort value reads as 0, not Nothing.
    ''' </summary>
    Public Property Sort As Integer

#End Region
End Class

End Namespace
