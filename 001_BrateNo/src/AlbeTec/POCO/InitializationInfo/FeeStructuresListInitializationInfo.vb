' Combines fee input and fee structure lists with edit data for one fee input; all three start as
' Nothing.
Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class FeeStructuresListInitializationInfo

#Region "Properties"

    Public Property FeeInputInputInitializationInfo As EditFeeInputInitializationInfo
    Public Property FeeInputs As List(Of FeeInput)
    Public Property FeeStructures As List(Of FeeStructure)

#End Region

  End Class
End Namespace
