' Pairs a department with instrument combo box choices; Department is a plain field while
' Instruments is a property.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class EditDepartmentInitializationInfo

#Region "Properties"

    Public Department As Department
    Public Property Instruments As List(Of StandardComboBoxItem)

#End Region

  End Class
End Namespace
