' Pairs the marriage state field entities with the marriage field type entities; both lists start
' as Nothing.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class MarriageFieldValidationInitializationInfo

#Region "Properties"

    Public Property MarriageFields As List(Of MarriageStateFieldEntity)
    Public Property MarriageFieldTypes As List(Of MarriageFieldTypeEntity)

#End Region

  End Class
End Namespace
