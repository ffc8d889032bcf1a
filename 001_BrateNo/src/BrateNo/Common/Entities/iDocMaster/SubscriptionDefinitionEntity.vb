' Plain data holder describing a subscription offering. It carries price, duration, county share,
' included view and print counts, report name, sort order and feature flags, and has no behavior
' of its own.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
   Public Class SubscriptionDefinitionEntity

      Public Property Id As Integer
      Public Property CountyId As Integer?
      Public Property Name As String
      Public Property Price As Decimal?
      Public Property Duration As Integer?
      Public Property DurationCode As String
      Public Property CountySharePercent As Integer?
      Public Property IncludedViews As Integer?
      Public Property IncludedPrints As Integer?
      ''' <summary>
      ''' Unlike most flags in this class, this one and ShowGisLink are non-nullable Booleans, so
      ''' they default to False rather than Nothing when unset.
      ''' </summary>
      Public Property IsPrintChargePerDocument As Boolean
      Public Property [Private] As Boolean?
      Public Property AllowPreview As Boolean?
      Public Property AllowAutoRenew As Boolean?
      Public Property AutoRenewByDefault As Boolean?
      Public Property SubscriptionType As Integer?
      Public Property ReportName As String
      Public Property Sort As Integer?
      Public Property AllowPrintFromPreview As Boolean?
      Public Property WatermarkImages As Boolean?
      Public Property ShowGisLink As Boolean

   End Class
End Namespace
