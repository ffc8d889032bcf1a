' Plain data holder for message text with an integer type and non-nullable start and expire dates.
Namespace BrateNo.Common.Entities.iDocMaster
   Public Class SystemMessageEntity
      Public Property Id As Integer
      Public Property Message As String
      Public Property StartDate As Date
      Public Property ExpireDate As Date
      Public Property Type As Integer
   End Class
End Namespace
