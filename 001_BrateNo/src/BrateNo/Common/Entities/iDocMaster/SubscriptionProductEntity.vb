' Plain data holder for a priced item with a name, report name and sort order, optionally linked
' to a definition through SubscriptionDefinitionId.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
   Public Class SubscriptionProductEntity

      Public Property Id As Integer
      Public Property SubscriptionDefinitionId As Integer?
      Public Property Type As Integer?
      Public Property Price As Decimal?
      Public Property Name As String
      Public Property ReportName As String
      Public Property Sort As Integer?

   End Class
End Namespace
