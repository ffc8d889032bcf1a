' Plain data holder that pairs terms text with an optional type, county and effective date, keyed
' by an integer Id.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace BrateNo.Common.Entities.iDocMaster
   Public Class SiteTermEntity

      Public Property Id As Integer
      Public Property Type As Integer?
      Public Property CountyId As Integer?
      Public Property Terms As String
      Public Property EffectiveDate As Date?

   End Class
End Namespace
