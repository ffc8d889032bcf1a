' Carries what is needed to set up public-printing options: a list of department combo-box entries
' and three integer settings. No constructor runs, so Departments stays Nothing until it is
' assigned.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO
    Public Class PublicPrintingOptionsInitializationInfo
        ' *****************************************************
        ' Properties
        ' *****************************************************
        Public Property Departments As List(Of StandardComboBoxItem)

        Public Property PublicPrintingDepartment As Integer
        Public Property PublicPrintingInstrument As Integer
        Public Property PublicPrintingHistoricalIndexInstrument As Integer

    End Class
End Namespace
