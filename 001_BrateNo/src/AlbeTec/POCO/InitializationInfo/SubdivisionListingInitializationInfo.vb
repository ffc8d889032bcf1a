' Wraps a single list of subdivision edit items, which is Nothing until assigned.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class SubdivisionListingInitializationInfo

#Region "Properties"

    Public Property Subdivisions As List(Of SubdivisionEditItem)

#End Region

  End Class

End Namespace
