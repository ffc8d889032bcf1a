' Holds one declaration record as plain properties, with its status typed by the imported
' MyDecStatuses enum.
Imports BrateNo.Common.Enums


Namespace BrateNo.Common.Entities
Public Class MyDecDeclarationInfoEntity
#Region "Properties"
    Public Property MyDecDeclarationInfoID As Integer
    Public Property DocumentId As Integer?
    ''' <summary>
    ''' These string properties start as String.Empty, so a new instance never reads them as
    ''' Nothing.
    ''' </summary>
    Public Property DeclarationXML As String = String.Empty
    Public Property ConfirmationNo As String = String.Empty
    Public Property StatusResponse As String = String.Empty
    Public Property DeclarationId As String = String.Empty
    ''' <summary>
    ''' No initializer, so a new instance holds the enum's zero value.
    ''' </summary>
    Public Property OrderStatus As MyDecStatuses
    ''' <summary>
    ''' Explicit False matches the Boolean default.
    ''' </summary>
    Public Property IsPaperDec As Boolean = False
    Public Property PaperDecStampNumber As String = String.Empty
    Public Property WasSkipped As Boolean = False

#End Region

End Class
End Namespace
