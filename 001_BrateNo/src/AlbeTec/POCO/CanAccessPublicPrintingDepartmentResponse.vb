Namespace BrateNo.Common.POCO
''' <summary>
''' Represents the response when checking if the user can access the public printing department
''' </summary>
Public Class CanAccessPublicPrintingDepartmentResponse

    ''' <summary>
    ''' Flag that shows whether or not the user is a member of the public printing department
    ''' </summary>
    Public Property CanAccessPublicPrintingDepartment As Boolean

    ''' <summary>
    ''' The DepartmentID of the public printing department within the users database
    ''' </summary>
    ''' <returns></returns>
    Public Property PublicPrintingDepartmentId As Long?

    ''' <summary>
    ''' The name of the PublicPrintingDepartment
    ''' </summary>
    ''' <returns></returns>
    Public Property PublicPrintingDepartmentName As String

End Class
End Namespace
